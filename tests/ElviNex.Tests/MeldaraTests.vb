Imports ElviNex.MeldaraRegisterList
Imports ElviNex.MeldaraBRegisterList

' Meldara / MeldaraB family (IR3590/95[B]): its register map and the tools of its tiles, on an added
' device.
Public Class MeldaraTests

    <Fact>
    Public Sub RegisterMapWritesAFieldAndReadsItsRegisterBack()
        UseDevice("IR3595")
        Using host = Hosted(New MeldaraRegisterMapUC)
            Dim map = DirectCast(host.Controls(0), MeldaraRegisterMapUC)
            map.trvRegister.SelectedNode = FindNode(map.trvRegister.Nodes, Function(n) n.Text = "Loop 1 Kp")
            map.nudTreeValue.Value = 27
            map.btnTreeWrite.PerformClick()
            Assert.Equal(27, GetRegisterValue(0, Meldara.LOOP_1_KP))
            map.txtRegisterAddress.Text = Hex(Meldara.LOOP_1_KP.Address)
            map.btnReadRegister.PerformClick()
            Assert.Equal(Device(0).Buffer(Meldara.LOOP_1_KP.Address), map.txtRegisterData.Text)
            ' An address that is not hex does nothing.
            map.txtRegisterAddress.Text = "G1"
            map.btnWriteRegister.PerformClick()
            map.btnReadRegister.PerformClick()
            Assert.Equal(27, GetRegisterValue(0, Meldara.LOOP_1_KP))
        End Using
    End Sub

    ' Iscale & Igain on a new device (loadline 1.0, OCP 0): gain code 2, so KiGain 8, and Iscale
    ' 1.25 / (1023 x 1.0 x 0.001 x 8) x 2048 = 313, split 5 bits / 8 bits over its two registers.
    <Fact>
    Public Sub IscaleFollowsTheLoadline()
        UseDevice("IR3595")
        Using host = Hosted(New MeldaraRegisterMapUC)
            DirectCast(host.Controls(0), MeldaraRegisterMapUC).btnIscale.PerformClick()
        End Using
        Assert.Equal(2, GetRegisterValue(0, Meldara.LOOP_1_I_GAIN))
        Assert.Equal(313, GetRegisterValue(0, Meldara.LOOP_1_ISCALE_MSB) * 256 + GetRegisterValue(0, Meldara.LOOP_1_ISCALE_LSB))
    End Sub

    ' Iscale & Igain with no loadline on either loop (LL_REG 0): there is no Iscale to compute, so
    ' the gain is set, the Iscale registers keep their value and the map is free for the next job.
    <Fact>
    Public Sub IscaleWithoutLoadlineSetsOnlyTheGain()
        UseDevice("IR3595")
        UpdateRegisterValue(Meldara.LOOP_1_LL_REG, 0)
        UpdateRegisterValue(Meldara.LOOP_2_LL_REG, 0)
        UpdateRegisterValue(Meldara.LOOP_1_ISCALE_LSB, 7)
        Using host = Hosted(New MeldaraRegisterMapUC)
            Dim map = DirectCast(host.Controls(0), MeldaraRegisterMapUC)
            map.btnIscale.PerformClick()
            Assert.Equal(System.Drawing.Color.White, map.tssMessage.BackColor)
        End Using
        Assert.Equal(2, GetRegisterValue(0, Meldara.LOOP_1_I_GAIN))
        Assert.Equal(7, GetRegisterValue(0, Meldara.LOOP_1_ISCALE_LSB))
    End Sub

    ' Save Config File then Load Config File (3-column file): a user-level load brings back the user
    ' and manufacturer MTP registers and leaves the trim registers as they are.
    <Fact>
    Public Sub ConfigFileRoundTripLoadsTheUserAndMfrRegisters()
        UseDevice("IR3595")
        Board.UserLevel = ""
        Dim temp = IO.Path.GetTempFileName()
        Dim path = temp & ".txt" ' a new file: saving over one asks first
        Try
            Using host = Hosted(New MeldaraRegisterMapUC)
                Dim map = DirectCast(host.Controls(0), MeldaraRegisterMapUC)
                Device(0).Buffer(5) = "11" : Device(0).Buffer(Meldara.MtpUserStart) = "22" : Device(0).Buffer(Meldara.MtpMfrEnd) = "33"
                map.RefreshRegMap()
                ChooseFile(Sub() map.btnSaveConfigFile.PerformClick(), path)
                For a = 0 To 255
                    Device(0).Buffer(a) = "00"
                Next
                map.RefreshRegMap()
                ChooseFile(Sub() map.btnLoadConfigFile.PerformClick(), path)
            End Using
            Assert.Equal("22", Device(0).Buffer(Meldara.MtpUserStart))
            Assert.Equal("33", Device(0).Buffer(Meldara.MtpMfrEnd))
            Assert.Equal("00", Device(0).Buffer(5))
        Finally
            IO.File.Delete(path)
            IO.File.Delete(temp)
        End Try
    End Sub

    ' Load Config File: a CRC-checked file whose CRC does not match leaves its values in the map, so
    ' the map is no longer in sync with the device.
    <Fact>
    Public Sub ConfigFileWithBadCrcLeavesTheMapOffSync()
        UseDevice("IR3595")
        Dim temp = IO.Path.GetTempFileName()
        Dim path = temp & ".txt"
        IO.File.WriteAllLines(path, {"//CRC32 = 00000000", "0x20 0x11 0x00", "//"})
        Try
            Using host = Hosted(New MeldaraRegisterMapUC)
                Device(0).InSync = True
                ' the CRC message is shown
                Assert.Throws(Of Xunit.Sdk.NullException)(Sub() ChooseFile(Sub() DirectCast(host.Controls(0), MeldaraRegisterMapUC).btnLoadConfigFile.PerformClick(), path))
            End Using
            Assert.Equal("11", Device(0).Buffer(&H20))
            Assert.False(Device(0).InSync)
        Finally
            IO.File.Delete(path)
            IO.File.Delete(temp)
        End Try
    End Sub

    ' PID tile: Apply writes the loop codes; with Tuning On a changed code goes in at once.
    <Fact>
    Public Sub PidToolAppliesAndTunesTheLoopRegisters()
        UseDevice("IR3595")
        Using tiles As New MeldaraDesignToolsUC, f = DirectCast(tiles.ToolForm(2), MeldaraPID)
            f.Show()
            Dim loop1 = f.Controls.OfType(Of MeldaraPIDUC).First()
            loop1.nudKd.Value = 14
            f.btnApply.PerformClick()
            Assert.Equal(14, GetRegisterValue(0, Meldara.LOOP_1_KD))
            loop1.chkTuningOn.Checked = True
            loop1.nudKp.Value = 26
            Assert.Equal(26, GetRegisterValue(0, Meldara.LOOP_1_KP))
        End Using
    End Sub

    ' ATA tile: real-time tuning writes a changed term at once; Restore Default brings back the
    ' values the dialog opened with, and Apply writes them.
    <Fact>
    Public Sub AtaTunesAndRestoresTheOpeningValues()
        UseDevice("IR3595")
        UpdateRegisterValue(Meldara.LOOP_1_P_BOOST, 4)
        Using tiles As New MeldaraDesignToolsUC, f = DirectCast(tiles.ToolForm(0), MeldaraATA)
            f.Show()
            Dim loop1 = f.Controls.OfType(Of MeldaraATAUC).First()
            Assert.Equal(4D, loop1.nudFcP.Value)
            loop1.chkTuningOn.Checked = True
            loop1.nudFcP.Value = 9
            Assert.Equal(9, GetRegisterValue(0, Meldara.LOOP_1_P_BOOST))
            f.btnRestoreDefault.PerformClick()
            Assert.Equal(4D, loop1.nudFcP.Value)
            f.btnApply.PerformClick()
        End Using
        Assert.Equal(4, GetRegisterValue(0, Meldara.LOOP_1_P_BOOST))
    End Sub

    ' Loadline & NTC tile: each loop's page shows its loadline register, and Apply writes them.
    <Fact>
    Public Sub LoadlineNtcShowsAndWritesTheLoadlines()
        UseDevice("IR3595")
        UpdateRegisterValue(Meldara.LOOP_2_LL_REG, 33)
        Using tiles As New MeldaraDesignToolsUC, f = DirectCast(tiles.ToolForm(1), MeldaraLoadLineNTC)
            f.Show()
            Dim pages = f.Controls.OfType(Of MeldaraLoadlineNTCUC)().ToList()
            Assert.Equal(33D, pages(1).nudLoadline.Value)
            pages(0).chkDisableLoadline.Checked = False
            pages(0).nudLoadline.Value = 18
            pages(1).chkDisableLoadline.Checked = True
            f.btnApply.PerformClick()
        End Using
        Assert.Equal(18, GetRegisterValue(0, Meldara.LOOP_1_LL_REG))
        Assert.Equal(1, GetRegisterValue(0, Meldara.LOOP_1_LL_EN))
        Assert.Equal(0, GetRegisterValue(0, Meldara.LOOP_2_LL_EN))
    End Sub

    ' Checker tile: with constant current limiting on, OCP must be off; the B parts are checked
    ' against their own register list.
    <Fact>
    Public Sub CheckerWantsOcpOffWithCurrentLimitingOnBothRevisions()
        UseDevice("IR3595")
        UpdateRegisterValue(Meldara.CURRENT_LIMITING_EN, 1)
        UpdateRegisterValue(Meldara.OC_EN, 1)
        Using tiles As New MeldaraUtilitiesUC, f = DirectCast(tiles.ToolForm(0), MeldaraChecker)
            f.Show()
            f.btnCheck.PerformClick()
            Assert.Equal("0", RowOf(f.lvwChecker, "oc_en").SubItems(4).Text)
        End Using
        UseDevice("IR3595B")
        UpdateRegisterValue(MeldaraB.CURRENT_LIMITING_EN, 0)
        UpdateRegisterValue(MeldaraB.OC_EN, 0)
        Using tiles As New MeldaraUtilitiesUC, f = DirectCast(tiles.ToolForm(0), MeldaraChecker)
            f.Show()
            f.btnCheck.PerformClick()
            Assert.Equal("1", RowOf(f.lvwChecker, "oc_en").SubItems(4).Text)
            f.btnFixAll.PerformClick()
        End Using
        Assert.Equal(1, GetRegisterValue(0, MeldaraB.OC_EN))
    End Sub

    ' Checker tile: the active-phase register holds the phase count minus one, and with no loadline
    ' (LL_REG 0, loop 1 or, on a B part, loop 2) there is no Iscale to suggest, so the check still
    ' lists its rows.
    <Fact>
    Public Sub CheckerSuggestsPhasesMinusOneAndSkipsIscaleWithoutLoadline()
        UseDevice("IR3595")
        Device(0).LoopNumber(0).NumberOfPhases = 4
        UpdateRegisterValue(Meldara.LOOP_1_P_ACTIVE_REGISTER, 1)
        UpdateRegisterValue(Meldara.LOOP_1_LL_REG, 0)
        Using tiles As New MeldaraUtilitiesUC, f = DirectCast(tiles.ToolForm(0), MeldaraChecker)
            f.Show()
            f.btnCheck.PerformClick()
            Assert.Equal("3", RowOf(f.lvwChecker, Meldara.LOOP_1_P_ACTIVE_REGISTER.Name).SubItems(4).Text)
        End Using
        UseDevice("IR3595B")
        UpdateRegisterValue(MeldaraB.LOOP_2_LL_REG, 0)
        UpdateRegisterValue(MeldaraB.LOOP_2_I_GAIN, 0)
        Using tiles As New MeldaraUtilitiesUC, f = DirectCast(tiles.ToolForm(0), MeldaraChecker)
            f.Show()
            f.btnCheck.PerformClick()
            Assert.Equal("2", RowOf(f.lvwChecker, MeldaraB.LOOP_2_I_GAIN.Name).SubItems(4).Text)
        End Using
    End Sub

    ' Security tile: write protection of all registers with the lock-forever mode is stored as
    ' section 3 and mode 3, and the reopened tool shows it so.
    <Fact>
    Public Sub SecurityStoresAllRegistersLockedForever()
        UseDevice("IR3595")
        Using tiles As New MeldaraUtilitiesUC
            Using f = DirectCast(tiles.ToolForm(5), MeldaraSecurity)
                f.Show()
                f.radWriteAllRegisters.Checked = True
                f.radWriteLockForever.Checked = True
                f.btnApply.PerformClick()
            End Using
            Assert.Equal(3, GetRegisterValue(0, Meldara.WRITE_PROTECT_SECTION))
            Assert.Equal(3, GetRegisterValue(0, Meldara.WRITE_PROTECT_MODE))
            Using f = DirectCast(tiles.ToolForm(5), MeldaraSecurity)
                f.Show()
                Assert.True(f.radWriteAllRegisters.Checked)
            End Using
        End Using
    End Sub

    ' Ripple tile (rules in RippleRulesHold).
    <Fact>
    Public Sub RippleGivesTheVosSpecAndThePeakInductorCurrent()
        UseDevice("IR3595")
        Using tiles As New MeldaraDesignToolsUC, f = tiles.ToolForm(3)
            RippleRulesHold(f)
        End Using
    End Sub

End Class
