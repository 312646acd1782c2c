Imports ElviNex.SalemRegisterList

' Salem family (IR35201/03/04/17, ASP1405I): its register map with the standard presets and the
' tools of its tiles, on an added device.
Public Class SalemTests

    ' The tree writes a field into the image; a 13-bit Iscale goes 5 bits to its MSB register and
    ' 8 bits to its LSB register (1000 = x3 and xE8).
    <Fact>
    Public Sub RegisterMapWritesFieldsAndSplitsIscale()
        UseDevice("IR35201")
        Using host = Hosted(New SalemRegisterMapUC)
            Dim map = DirectCast(host.Controls(0), SalemRegisterMapUC)
            map.trvRegister.SelectedNode = FindNode(map.trvRegister.Nodes, Function(n) n.Text = "Loop 1 Kp")
            map.nudTreeValue.Value = 41
            map.btnTreeWrite.PerformClick()
            Assert.Equal(41, GetRegisterValue(0, Salem.LOOP_1_KP))
            map.trvRegister.SelectedNode = FindNode(map.trvRegister.Nodes, Function(n) n.Text = "Loop 1 Iscale")
            map.nudTreeValue.Value = 1000
            map.btnTreeWrite.PerformClick()
            Assert.Equal(3, GetRegisterValue(0, Salem.LOOP_1_ISCALE_MSB))
            Assert.Equal(&HE8, GetRegisterValue(0, Salem.LOOP_1_ISCALE_LSB))
            map.txtRegisterAddress.Text = Hex(Salem.LOOP_1_ISCALE_LSB.Address)
            map.btnReadRegister.PerformClick()
            Assert.Equal("E8", map.txtRegisterData.Text)
        End Using
    End Sub

    ' Iscale & Igain with no loadline on either loop (LL_REG 0): there is no Iscale to compute, so
    ' the gain is set, the Iscale registers keep their value and the map is free for the next job.
    <Fact>
    Public Sub IscaleWithoutLoadlineSetsOnlyTheGain()
        UseDevice("IR35201")
        UpdateRegisterValue(Salem.LOOP_1_LL_REG, 0)
        UpdateRegisterValue(Salem.LOOP_2_LL_REG, 0)
        UpdateRegisterValue(Salem.LOOP_1_ISCALE_LSB, 7)
        Using host = Hosted(New SalemRegisterMapUC)
            Dim map = DirectCast(host.Controls(0), SalemRegisterMapUC)
            map.btnIscale.PerformClick()
            Assert.Equal(System.Drawing.Color.White, map.tssMessage.BackColor)
        End Using
        Assert.Equal(2, GetRegisterValue(0, Salem.LOOP_1_I_GAIN))
        Assert.Equal(7, GetRegisterValue(0, Salem.LOOP_1_ISCALE_LSB))
    End Sub

    ' Device Mode tile: AMD offers SVI2 only and keeps the first VID step, whatever step loop 1 had;
    ' the mode read back from the registers is AMD.
    <Fact>
    Public Sub DeviceModeAmdWritesSvi2WithTheFirstVidStep()
        UseDevice("IR35201")
        UpdateRegisterValue(Salem.LOOP_1_VID_STEP, 1)
        Using tiles As New SalemDesignToolsUC, f = DirectCast(tiles.ToolForm(0), SalemDeviceMode)
            f.Show()
            f.radIntel.Checked = True
            f.radLoop1VIDStep2.Checked = True
            f.radAMD.Checked = True
            f.btnApply.PerformClick()
        End Using
        Assert.Equal(1, GetRegisterValue(0, Salem.DEVICE_PERSONALITIES))
        Assert.Equal(1, GetRegisterValue(0, Salem.SVI2_MODE))
        Assert.Equal(0, GetRegisterValue(0, Salem.LOOP_1_VID_STEP))
        Assert.Equal("AMD", Device(0).DeviceMode)
    End Sub

    ' Device Mode tile: VR12.0 only presets the 5mV step, so a 10mV step clicked after it stays; PMBus
    ' after AMD offers the 5mV and 10mV steps again.
    <Fact>
    Public Sub DeviceModeKeepsTheClickedVidStep()
        UseDevice("IR35201")
        Using tiles As New SalemDesignToolsUC, f = DirectCast(tiles.ToolForm(0), SalemDeviceMode)
            f.Show()
            f.radIntel.Checked = True
            f.radVRMode1.Checked = True
            f.radLoop1VIDStep2.Checked = True
            Assert.True(f.radLoop1VIDStep2.Checked)
            f.radAMD.Checked = True
            f.radPMBus.Checked = True
            Assert.True(f.radLoop1VIDStep2.Visible)
            Assert.Equal("5mV", f.radLoop1VIDStep1.Text)
        End Using
    End Sub

    ' PID tile: Apply writes the loop codes into the Salem registers.
    <Fact>
    Public Sub PidToolAppliesTheSalemLoopRegisters()
        UseDevice("IR35201")
        Using tiles As New SalemDesignToolsUC, f = DirectCast(tiles.ToolForm(2), SalemPID)
            f.Show()
            Dim loop1 = f.Controls.OfType(Of SalemPIDUC).First()
            loop1.nudKp.Value = 19
            loop1.nudKpole1.Value = 5
            f.btnApply.PerformClick()
        End Using
        Assert.Equal(19, GetRegisterValue(0, Salem.LOOP_1_KP))
        Assert.Equal(5, GetRegisterValue(0, Salem.LOOP_1_KPOLE1))
    End Sub

    ' With Tuning On, a PID code changed on the panel goes into the device image at once.
    <Fact>
    Public Sub PidTuningOnWritesTheSalemRegisterAtOnce()
        UseDevice("IR35201")
        Using tiles As New SalemDesignToolsUC, f = DirectCast(tiles.ToolForm(2), SalemPID)
            f.Show()
            Dim loop1 = f.Controls.OfType(Of SalemPIDUC).First()
            loop1.chkTuningOn.Checked = True
            loop1.nudKp.Value = 23
            Assert.Equal(23, GetRegisterValue(0, Salem.LOOP_1_KP))
        End Using
    End Sub

    ' Loadline & NTC tile: each loop's page shows its Salem loadline registers, and Apply writes them.
    <Fact>
    Public Sub LoadlineNtcShowsAndWritesTheSalemLoadlines()
        UseDevice("IR35201")
        UpdateRegisterValue(Salem.LOOP_2_LL_REG, 33)
        Using tiles As New SalemDesignToolsUC, f = DirectCast(tiles.ToolForm(1), SalemLoadlineNTC)
            f.Show()
            Dim pages = f.Controls.OfType(Of SalemLoadlineNTCUC)().ToList()
            Assert.Equal(33D, pages(1).nudLoadline.Value)
            pages(0).chkDisableLoadline.Checked = False
            pages(0).nudLoadline.Value = 18
            pages(1).chkDisableLoadline.Checked = True
            f.btnApply.PerformClick()
        End Using
        Assert.Equal(18, GetRegisterValue(0, Salem.LOOP_1_LL_REG))
        Assert.Equal(1, GetRegisterValue(0, Salem.LOOP_1_LL_EN))
        Assert.Equal(0, GetRegisterValue(0, Salem.LOOP_2_LL_EN))
    End Sub

    ' Checker tile: phase 7's gm trim must be 1 when loop 1 has 7 or 8 phases and 0 when phase 7
    ' belongs to loop 2.
    <Fact>
    Public Sub CheckerWantsPhase7TrimByTheLoopsConfiguration()
        UseDevice("IR35201")
        Using tiles As New SalemUtilitiesUC, f = DirectCast(tiles.ToolForm(0), SalemChecker)
            f.Show()
            UpdateRegisterValue(Salem.LOOPS_CONFIGURATION, 0)
            UpdateRegisterValue(Salem.PHASE_7_GM_TRIM, 0)
            f.btnCheck.PerformClick()
            Assert.Equal("1", RowOf(f.lvwChecker, "phase_7_gm_trim").SubItems(4).Text)
            UpdateRegisterValue(Salem.LOOPS_CONFIGURATION, 8)
            f.btnCheck.PerformClick()
            Assert.Null(RowOf(f.lvwChecker, "phase_7_gm_trim"))
            UpdateRegisterValue(Salem.PHASE_7_GM_TRIM, 1)
            f.btnCheck.PerformClick()
            Assert.Equal("0", RowOf(f.lvwChecker, "phase_7_gm_trim").SubItems(4).Text)
        End Using
    End Sub

    ' Checker tile, every profile: loop 1 PID_I is taken from 1Eh to 28h and phase 2 delta up to
    ' 7, as the notes state.
    <Theory>
    <InlineData("radAMD")>
    <InlineData("radVR125")>
    <InlineData("radVR13")>
    <InlineData("radIMVP8S")>
    <InlineData("radIMVP8DT")>
    <InlineData("radMPOLVDDVTT")>
    <InlineData("radMPOLVDDVPP")>
    <InlineData("radTelecom")>
    Public Sub CheckerTakesLoop1PidIFrom1EhTo28hAndPhase2DeltaUpTo7(mode As String)
        UseDevice("IR35201")
        Using tiles As New SalemUtilitiesUC, f = DirectCast(tiles.ToolForm(0), SalemChecker)
            f.Show()
            DirectCast(Find(f, mode), RadioButton).Checked = True
            UpdateRegisterValue(Salem.LOOP_1_KI, &H20)
            UpdateRegisterValue(Salem.LOOP_1_PHASE2_DELTA, 7)
            f.btnCheck.PerformClick()
            Assert.Null(RowOf(f.lvwChecker, "loop_1_ki"))
            Assert.Null(RowOf(f.lvwChecker, "loop_1_phase2_delta"))
            UpdateRegisterValue(Salem.LOOP_1_KI, &H29)
            f.btnCheck.PerformClick()
            Assert.NotNull(RowOf(f.lvwChecker, "loop_1_ki"))
        End Using
    End Sub

    ' Checker tile: with a 10mV/uS fast slew, loop 2's slow slew of 2.5mV/uS is code 1 (1/4); the
    ' VR12.5 profile also wants VR13 mode off.
    <Theory>
    <InlineData("radVR13")>
    <InlineData("radVR125")>
    Public Sub CheckerWantsLoop2SlowSlewOfAQuarter(mode As String)
        UseDevice("IR35201")
        Using tiles As New SalemUtilitiesUC, f = DirectCast(tiles.ToolForm(0), SalemChecker)
            f.Show()
            DirectCast(Find(f, mode), RadioButton).Checked = True
            UpdateRegisterValue(Salem.LOOP_2_SR_SLOW, 0)
            UpdateRegisterValue(Salem.VR13_MODE, If(mode = "radVR13", 1, 0))
            f.btnCheck.PerformClick()
            Assert.Equal("1", RowOf(f.lvwChecker, "loop_2_sr_slow").SubItems(4).Text)
            Assert.Null(RowOf(f.lvwChecker, "vr13_mode"))
        End Using
    End Sub

    ' Checker tile, AMD profile without a loadline: Iscale falls back to the 0.8 mOhm constant,
    ' 1.25 / (0.8184 x 8) x 2048 = 391 (MSB 1, LSB 135), never 0.
    <Fact>
    Public Sub CheckerSuggestsIscaleWithoutLoadlineInAmdMode()
        UseDevice("IR35201")
        Using tiles As New SalemUtilitiesUC, f = DirectCast(tiles.ToolForm(0), SalemChecker)
            f.Show()
            f.radAMD.Checked = True
            UpdateRegisterValue(Salem.LOOP_1_LL_REG, 0)
            UpdateRegisterValue(Salem.LOOP_1_ISCALE_LSB, 0)
            f.btnCheck.PerformClick()
            Assert.Equal("135", RowOf(f.lvwChecker, "loop_1_iscale_lsb").SubItems(4).Text)
        End Using
    End Sub

    ' Security tile: write protection of all registers with the lock-forever mode is stored as
    ' section 3 and mode 3, and the reopened tool shows it so.
    <Fact>
    Public Sub SecurityStoresAllRegistersLockedForever()
        UseDevice("IR35201")
        Using tiles As New SalemUtilitiesUC
            Using f = DirectCast(tiles.ToolForm(4), SalemSecurity)
                f.Show()
                f.radWriteAllRegisters.Checked = True
                f.radWriteLockForever.Checked = True
                f.btnApply.PerformClick()
            End Using
            Assert.Equal(3, GetRegisterValue(0, Salem.WRITE_PROTECT_SECTION))
            Assert.Equal(3, GetRegisterValue(0, Salem.WRITE_PROTECT_MODE))
            Using f = DirectCast(tiles.ToolForm(4), SalemSecurity)
                f.Show()
                Assert.True(f.radWriteAllRegisters.Checked)
            End Using
        End Using
    End Sub

    ' Ripple tile (rules in RippleRulesHold).
    <Fact>
    Public Sub RippleGivesTheVosSpecAndThePeakInductorCurrent()
        UseDevice("IR35201")
        Using tiles As New SalemDesignToolsUC, f = tiles.ToolForm(3)
            RippleRulesHold(f)
        End Using
    End Sub

End Class
