Imports ElviNex.ComancheRegisterList

' Comanche family (IR36021, IR3563B…IR3570A, IR35211/18): its register map (the Katahdin map over the
' Comanche table) and the tools of its tiles, on an added device.
Public Class ComancheTests

    ' The tree of the Comanche table writes a field of the Comanche register list into the image.
    <Fact>
    Public Sub RegisterMapWritesAFieldOfTheComancheTable()
        UseDevice("IR3570A")
        Using host = Hosted(New ComancheRegisterMapUC)
            Dim map = DirectCast(host.Controls(0), ComancheRegisterMapUC)
            map.trvRegister.SelectedNode = FindNode(map.trvRegister.Nodes, Function(n) n.Text = "Loop 2 Kp")
            map.nudTreeValue.Value = 37
            map.btnTreeWrite.PerformClick()
            Assert.Equal(37, GetRegisterValue(0, Comanche.LOOP_2_KP))
            map.txtRegisterAddress.Text = Hex(Comanche.LOOP_2_KP.Address)
            map.btnReadRegister.PerformClick()
            Assert.Equal(Device(0).Buffer(Comanche.LOOP_2_KP.Address), map.txtRegisterData.Text)
        End Using
    End Sub

    ' PID tile: each loop's panel shows and tunes the Comanche registers of its own loop; Apply
    ' writes the loop 1 codes.
    <Fact>
    Public Sub PidToolTunesAndAppliesTheComancheLoopRegisters()
        UseDevice("IR3570A")
        UpdateRegisterValue(Comanche.LOOPS_CONFIGURATION, 9)
        UpdateRegisterValue(Comanche.LOOP_2_KP, 17)
        Using tiles As New ComancheDesignToolsUC, f = DirectCast(tiles.ToolForm(2), ComanchePID)
            f.Show()
            Dim panels = f.Controls.OfType(Of ComanchePIDUC).ToList()
            f.cboLoop.SelectedIndex = 1
            Application.DoEvents()
            Assert.Equal(17D, panels(1).nudKp.Value)
            panels(1).chkTuningOn.Checked = True
            panels(1).nudKp.Value = 22
            Assert.Equal(22, GetRegisterValue(0, Comanche.LOOP_2_KP))
            panels(0).nudKd.Value = 12
            f.btnApply.PerformClick()
            Assert.Equal(12, GetRegisterValue(0, Comanche.LOOP_1_KD))
            Assert.Equal(22, GetRegisterValue(0, Comanche.LOOP_2_KP))
        End Using
    End Sub

    ' Device Mode tile: AMD with SVI2 goes into the personality and SVI2 registers, and the mode the
    ' program reads back from them is AMD / SVI2.
    <Fact>
    Public Sub DeviceModeWritesAmdSvi2AsTheRegistersReadBack()
        UseDevice("IR3570A")
        Using tiles As New ComancheDesignToolsUC, f = DirectCast(tiles.ToolForm(0), ComancheDeviceMode)
            f.Show()
            f.radAMD.Checked = True
            f.radDeviceMode2.Checked = True
            f.btnApply.PerformClick()
        End Using
        Assert.Equal(1, GetRegisterValue(0, Comanche.DEVICE_PERSONALITIES))
        Assert.Equal(0, GetRegisterValue(0, Comanche.APPLICATION_MODE))
        Assert.Equal(1, GetRegisterValue(0, Comanche.SVI2_MODE))
        UpdateDeviceMode(0)
        UpdateVRMode(0)
        Assert.Equal("AMD", Device(0).DeviceMode)
        Assert.Equal("SVI2", Device(0).AMDMode)
    End Sub

    ' Checker tile: a row marked X in the list is fixed by Fix X.
    <Fact>
    Public Sub CheckerFlagsRstIsNullAndFixXRepairsTheMarkedRow()
        UseDevice("IR3570A")
        UpdateRegisterValue(Comanche.RST_IS_NULL, 1)
        Using tiles As New ComancheUtilitiesUC, f = DirectCast(tiles.ToolForm(0), ComancheChecker)
            f.Show()
            f.btnCheck.PerformClick()
            Dim row = RowOf(f.lvwChecker, "rst_is_null")
            Assert.NotNull(row)
            Assert.Equal("1", row.SubItems(3).Text)
            Assert.Equal("0", row.SubItems(4).Text)
            row.Selected = True
            Click(f.lvwChecker)
            f.btnFixX.PerformClick()
            Assert.Equal(0, GetRegisterValue(0, Comanche.RST_IS_NULL))
        End Using
    End Sub

    ' Gamer tile: Vmax goes into both loops' Vmax fields with the lock cleared.
    <Fact>
    Public Sub GamerSetsVmaxOfBothLoops()
        UseDevice("IR3570A")
        UpdateRegisterValue(Comanche.VMAX_LOCK, 1)
        Using tiles As New ComancheDesignToolsUC, f = DirectCast(tiles.ToolForm(1), ComancheGamer)
            f.Show()
            f.nudLoop1Vmax.Value = 3
            f.nudLoop2Vmax.Value = 5
            f.btnVoutMax.PerformClick()
        End Using
        Assert.Equal(0, GetRegisterValue(0, Comanche.VMAX_LOCK))
        Assert.Equal(3, GetRegisterValue(0, Comanche.LOOP_1_VMAX))
        Assert.Equal(5, GetRegisterValue(0, Comanche.LOOP_2_VMAX))
    End Sub

    ' Security tile: lock forever on writes lets the override be set; both go into the image.
    <Fact>
    Public Sub SecurityLocksWritesForeverWithTheOverride()
        UseDevice("IR3570A")
        Using tiles As New ComancheUtilitiesUC, f = DirectCast(tiles.ToolForm(3), ComancheSecurity)
            f.Show()
            f.radWriteAllRegisters.Checked = True
            f.radWriteLockForever.Checked = True
            Assert.True(f.chkOverwrite.Enabled)
            f.chkOverwrite.Checked = True
            f.btnApply.PerformClick()
        End Using
        Assert.Equal(3, GetRegisterValue(0, Comanche.WRITE_PROTECT_SECTION))
        Assert.Equal(3, GetRegisterValue(0, Comanche.WRITE_PROTECT_MODE))
        Assert.Equal(1, GetRegisterValue(0, Comanche.WRITE_PROTECT_FOREVER_OVERRIDE))
    End Sub

    ' Ripple tile (rules in RippleRulesHold).
    <Fact>
    Public Sub RippleGivesTheVosSpecAndThePeakInductorCurrent()
        UseDevice("IR3570A")
        Using tiles As New ComancheDesignToolsUC, f = tiles.ToolForm(3)
            RippleRulesHold(f)
        End Using
    End Sub

End Class
