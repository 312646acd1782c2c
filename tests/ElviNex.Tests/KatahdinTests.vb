Imports System.IO
Imports ElviNex.KatahdinRegisterList

' Katahdin family (IR3588, IR3596): its register map with the 3-column config files (which the
' Baxter, Comanche, M2 and Salem maps use too) and the tools of its tiles, on an added device.
Public Class KatahdinTests

    <Fact>
    Public Sub RegisterMapWritesAFieldAndReadsItsRegisterBack()
        UseDevice("IR3588")
        Using host = Hosted(New KatahdinRegisterMapUC)
            Dim map = DirectCast(host.Controls(0), KatahdinRegisterMapUC)
            map.trvRegister.SelectedNode = FindNode(map.trvRegister.Nodes, Function(n) n.Text = "Vout -128 to +127")
            map.nudTreeValue.Value = 200
            map.btnTreeWrite.PerformClick()
            Assert.Equal(200, GetRegisterValue(0, Katahdin.LOOP_1_VOUT_OFFSET))
            map.txtRegisterAddress.Text = "49"
            map.btnReadRegister.PerformClick()
            Assert.Equal("C8", map.txtRegisterData.Text)
        End Using
    End Sub

    ' Without the dongle, Read All and Write All report the USB link and leave the map off sync.
    <Fact>
    Public Sub ReadAndWriteAllWithoutTheDongleReportTheUsbLink()
        UseDevice("IR3588")
        Device(0).InSync = True
        Using host = Hosted(New KatahdinRegisterMapUC)
            Dim map = DirectCast(host.Controls(0), KatahdinRegisterMapUC)
            Assert.Equal(-1, map.ReadAllRegisters())
            map.btnWriteAllRegister.PerformClick()
            Assert.Equal("Check USB cable connections", map.tssMessage.Text)
            Assert.Equal("Off Sync", map.tssSync.Text)
            Assert.False(Device(0).InSync)
        End Using
    End Sub

    ' Save Config File then Load Config File gives back the image; comment lines are skipped.
    <Fact>
    Public Sub ConfigFileSavedThenLoadedRestoresTheImage()
        UseDevice("IR3588")
        Dim path = IO.Path.GetTempFileName()
        Try
            Device(0).Buffer(&H25) = "B7"
            KatahdinRegisterMapUC.SaveConfigFile(0, path)
            File.AppendAllText(path, "// a comment" & Environment.NewLine)
            Dim saved = CType(Device(0).Buffer.Clone, String())
            For a = 0 To 255
                Device(0).Buffer(a) = "00"
            Next
            Assert.True(KatahdinRegisterMapUC.LoadConfigFile(0, path))
            Assert.Equal(saved, Device(0).Buffer)
        Finally
            File.Delete(path)
        End Try
    End Sub

    ' A file with a line that can't be read is refused and leaves the image as it was.
    <Fact>
    Public Sub ABrokenConfigFileChangesNothing()
        UseDevice("IR3588")
        Dim path = IO.Path.GetTempFileName()
        Try
            File.WriteAllLines(path, {"25 11 FF", "26 zz FF"})
            Dim before = CType(Device(0).Buffer.Clone, String())
            Assert.False(KatahdinRegisterMapUC.LoadConfigFile(0, path))
            Assert.Equal(before, Device(0).Buffer)
        Finally
            File.Delete(path)
        End Try
    End Sub

    ' PID tile: Apply writes the loop's PID codes.
    <Fact>
    Public Sub PidToolAppliesTheCodes()
        UseDevice("IR3588")
        Using tiles As New KatahdinDesignToolsUC, f = DirectCast(tiles.ToolForm(4), KatahdinPID)
            f.Show()
            f.nudKp.Value = 21
            f.nudKd.Value = 33
            f.btnApply.PerformClick()
        End Using
        Assert.Equal(21, GetRegisterValue(0, Katahdin.LOOP_1_KP))
        Assert.Equal(33, GetRegisterValue(0, Katahdin.LOOP_1_KD))
    End Sub

    ' PID tile: PID to pole-zero and back keeps Kp, whose gain (code 44, 6 dB) is a Kp step.
    <Fact>
    Public Sub PidToPoleZeroAndBackKeepsKp()
        UseDevice("IR3588")
        Using tiles As New KatahdinDesignToolsUC, f = DirectCast(tiles.ToolForm(4), KatahdinPID)
            f.Show()
            f.nudKp.Value = 44
            f.btnPid2PoleZero.PerformClick()
            f.btnPoleZero2Pid.PerformClick()
            Assert.Equal(44D, f.nudKp.Value)
        End Using
    End Sub

    ' Offset tile: a negative Vout offset is stored in 5 mV VID steps as two's complement (VR12.0),
    ' and OK leaves the offsets it was not asked to change as they were.
    <Fact>
    Public Sub OffsetStoresSignedStepsAndKeepsTheOthers()
        UseDevice("IR3588")
        Device(0).VRMode = "VR12.0"
        UpdateRegisterValue(Katahdin.LOOP_1_TEMP_OFFSET, 3)
        Using tiles As New KatahdinDesignToolsUC, f = DirectCast(tiles.ToolForm(3), KatahdinOffset)
            f.Show()
            f.nudVoutOffset.Value = -20
            f.btnOK.PerformClick()
        End Using
        Assert.Equal(&HFC, GetRegisterValue(0, Katahdin.LOOP_1_VOUT_OFFSET))
        Assert.Equal(3, GetRegisterValue(0, Katahdin.LOOP_1_TEMP_OFFSET))
    End Sub

    ' ATA tile: an undershoot threshold of 15 turns ATA off and greys its terms; below it the terms
    ' are set (4 mV per code) and OK writes them.
    <Fact>
    Public Sub AtaIsOffAtThreshold15AndOkWritesItsTerms()
        UseDevice("IR3588")
        Using tiles As New KatahdinDesignToolsUC, f = DirectCast(tiles.ToolForm(0), KatahdinATA)
            f.Show()
            f.nudFcHth.Value = 15
            Assert.False(f.nudPboost.Enabled)
            f.nudFcHth.Value = 3
            Assert.True(f.nudPboost.Enabled)
            Assert.Equal("12 mV", f.lblFcHth.Text)
            f.nudPboost.Value = 5
            f.btnOK.PerformClick()
        End Using
        Assert.Equal(3, GetRegisterValue(0, Katahdin.LOOP_1_FC_HTH))
        Assert.Equal(5, GetRegisterValue(0, Katahdin.LOOP_1_P_BOOST))
    End Sub

    ' Power Saving tile: the phase 2 level shown is phase 1 plus its delta in 2 A steps (5 and 3 give
    ' 16 A); OK writes the phase and auto power-state settings.
    <Fact>
    Public Sub PowerSavingShowsThePhaseLevelsAndWritesThem()
        UseDevice("IR3588")
        UpdateRegisterValue(Katahdin.LOOP_1_PHASE1_THRESH, 5)
        UpdateRegisterValue(Katahdin.LOOP_1_PHASE2_DELTA, 3)
        UpdateRegisterValue(Katahdin.LOOP_1_AUTO_PS_MODE, 0)
        Using tiles As New KatahdinDesignToolsUC, f = DirectCast(tiles.ToolForm(5), KatahdinPowerSaving)
            f.Show()
            Assert.Equal("16 A", f.lblPhase2Delta.Text)
            f.tkbPhase1Thresh.Value = 7
            f.chkAutoPsMode.Checked = True
            f.btnOK.PerformClick()
        End Using
        Assert.Equal(7, GetRegisterValue(0, Katahdin.LOOP_1_PHASE1_THRESH))
        Assert.Equal(3, GetRegisterValue(0, Katahdin.LOOP_1_PHASE2_DELTA))
        Assert.Equal(1, GetRegisterValue(0, Katahdin.LOOP_1_AUTO_PS_MODE))
    End Sub

    ' DVID tile: fast slew code and slow divider go into their registers; the slow rate shown is the
    ' fast rate halved once more per divider step (code 8 = 50 mV/us, step 1 = 1/4).
    <Fact>
    Public Sub DvidSetsFastAndSlowSlewRates()
        UseDevice("IR3588")
        Using tiles As New KatahdinDesignToolsUC, f = DirectCast(tiles.ToolForm(1), KatahdinDVID)
            f.Show()
            f.nudSrFast.Value = 8
            f.cboSrSlow.SelectedIndex = 1
            Assert.Equal("12.5 mV/us", f.lblSrSlow.Text)
            f.btnOK.PerformClick()
        End Using
        Assert.Equal(8, GetRegisterValue(0, Katahdin.LOOP_1_SR_FAST))
        Assert.Equal(1, GetRegisterValue(0, Katahdin.LOOP_1_SR_SLOW))
    End Sub

    ' Device Mode tile: VR12.6 sets its mode bit and clears VR12.5's; a negative VID offset is stored
    ' as its code (-20 mV = 11) and shown again when the tool reopens.
    <Fact>
    Public Sub DeviceModeStoresTheModeAndTheVidOffset()
        UseDevice("IR3588")
        Using tiles As New KatahdinDesignToolsUC
            Using f = DirectCast(tiles.ToolForm(2), KatahdinDeviceMode)
                f.Show()
                f.radVR126.Checked = True
                f.nudVidOffset.Value = -20
                f.btnOK.PerformClick()
            End Using
            Assert.Equal(1, GetRegisterValue(0, Katahdin.VR126_MODE_REG))
            Assert.Equal(0, GetRegisterValue(0, Katahdin.VR125_MODE_NVM_REG))
            Assert.Equal(11, GetRegisterValue(0, Katahdin.LOOP_1_VID_OFFSET))
            Using f = DirectCast(tiles.ToolForm(2), KatahdinDeviceMode)
                f.Show()
                Assert.Equal(-20D, f.nudVidOffset.Value)
                Assert.True(f.radVR126.Checked)
            End Using
        End Using
    End Sub

    ' Security tile: the dialog opens on the protection the image holds (read all but telemetry,
    ' write locked forever, which allows the override); Apply keeps it and adds the change made.
    <Fact>
    Public Sub SecurityShowsTheImagesProtectionAndKeepsIt()
        UseDevice("IR3588")
        UpdateRegisterValue(Katahdin.READ_PROTECT_SECTION, 2)
        UpdateRegisterValue(Katahdin.WRITE_PROTECT_MODE, 3)
        Using tiles As New KatahdinUtilitiesUC, f = DirectCast(tiles.ToolForm(5), KatahdinSecurity)
            f.Show()
            Assert.True(f.radReadAllButTelemetry.Checked)
            Assert.True(f.chkOverwrite.Enabled)
            f.radWriteConfiguration.Checked = True
            f.btnApply.PerformClick()
        End Using
        Assert.Equal(2, GetRegisterValue(0, Katahdin.READ_PROTECT_SECTION))
        Assert.Equal(1, GetRegisterValue(0, Katahdin.WRITE_PROTECT_SECTION))
        Assert.Equal(3, GetRegisterValue(0, Katahdin.WRITE_PROTECT_MODE))
    End Sub

    ' Checker tile: PSI pin mode is checked only while the I2C address comes from the external pin.
    <Fact>
    Public Sub CheckerChecksPsiPinModeOnlyWithTheExternalAddress()
        UseDevice("IR3588")
        UpdateRegisterValue(Katahdin.PSI_PIN_MODE, 1)
        UpdateRegisterValue(Katahdin.I2C_TAKE_ADDR_FROM_EXT, 0)
        Using tiles As New KatahdinUtilitiesUC, f = DirectCast(tiles.ToolForm(0), KatahdinChecker)
            f.Show()
            f.btnCheck.PerformClick()
            Assert.Null(RowOf(f.lvwChecker, "psi_pin_mode"))
            UpdateRegisterValue(Katahdin.I2C_TAKE_ADDR_FROM_EXT, 1)
            f.btnCheck.PerformClick()
            Assert.Equal("0", RowOf(f.lvwChecker, "psi_pin_mode").SubItems(4).Text)
            f.btnFixAll.PerformClick()
        End Using
        Assert.Equal(0, GetRegisterValue(0, Katahdin.PSI_PIN_MODE))
    End Sub

    ' Checker tile: VR12.6 passes the loop 1 Icc max its row text asks for (32 A at 1 A a code).
    <Fact>
    Public Sub CheckerPassesTheStatedIccMax()
        UseDevice("IR3588")
        UpdateRegisterValue(Katahdin.LOOP_1_ICC_MAX, 32)
        Using tiles As New KatahdinUtilitiesUC, f = DirectCast(tiles.ToolForm(0), KatahdinChecker)
            f.Show()
            f.btnCheck.PerformClick()
            Assert.Null(RowOf(f.lvwChecker, "loop_1_icc_max"))
        End Using
    End Sub

End Class
