Imports System.IO
Imports ElviNex.AcadiaRegisterList

' Acadia R0 family (IR35207/09/10/12/15): its register map page (the AcadiaR1 page over the Acadia
' designer table), its config files and the tools of its Design Tools and Utilities tiles, on an
' added device (offline: the register image).
Public Class AcadiaTests

    ' A field written from the Common tree lands in the Acadia image; a word written from the word
    ' box reads back in the register list's byte order; an address past the 3072-byte image (as
    ' typed: 0xC00, 0x2000) is not taken.
    <Fact>
    Public Sub RegisterMapWritesAFieldAndAWord()
        UseDevice("IR35212")
        Using host = Hosted(New AcadiaRegisterMapUC)
            Dim map = DirectCast(host.Controls(0), AcadiaRegisterMapUC)
            map.trvRegisterCommon.SelectedNode = FindNode(map.trvRegisterCommon.Nodes, Function(n) n.Text = "Disable Loop Output")
            map.nudTreeValue.Value = 5
            map.btnTreeWrite.PerformClick()
            Assert.Equal(5, GetWordRegisterValue(0, Acadia.DISABLE_OUTPUT))
            Assert.False(Device(0).InSync)
            map.txtWordAddress.Text = "20"
            map.txtWordData.Text = "4A21"
            map.btnWordWrite.PerformClick()
            Assert.Equal(&H21, GetWordRegisterValue(0, Acadia.PMB_DEVICE_ADDR))
            map.txtWordData.Text = ""
            map.btnWordRead.PerformClick()
            Assert.Equal("4A21", map.txtWordData.Text)
            map.txtWordAddress.Text = "C00"
            map.btnWordWrite.PerformClick()
            map.btnWordRead.PerformClick()
            Assert.Equal("4A21", map.txtWordData.Text)
            Dim image = CType(Device(0).Buffer.Clone, String())
            map.txtWordAddress.Text = "2000"
            map.btnWordWrite.PerformClick()
            Assert.Equal(image, Device(0).Buffer)
        End Using
    End Sub

    ' Device panel: a click on the Register Map tab header refreshes the map and clears its Expand
    ' All box; the panel scales with the map, so its Read All Reg button lies inside the panel.
    <Fact>
    Public Sub RegisterMapTabClickClearsExpandAll()
        UseDevice("IR35207")
        Using host = Hosted(New AcadiaDeviceUC)
            Dim panel = DirectCast(host.Controls(0), AcadiaDeviceUC)
            Dim map = DirectCast(panel.tabRegisterMap.Controls(0), AcadiaRegisterMapUC)
            map.chkExpandAll.Checked = True
            panel.tbcDeviceUC.SelectedTab = panel.tabRegisterMap
            Click(panel.tbcDeviceUC)
            Assert.False(map.chkExpandAll.Checked)
            Dim readAll = map.btnReadAllRegister
            Assert.True(panel.ClientRectangle.Contains(panel.RectangleToClient(readAll.RectangleToScreen(readAll.ClientRectangle))))
        End Using
    End Sub

    ' Save Config File writes the image as address/byte lines; Load Config File of that file gives
    ' the image back after it was changed.
    <Fact>
    Public Sub ConfigFileSavedFromTheMapLoadsBack()
        UseDevice("IR35212")
        UpdateWordRegisterValue(0, Acadia.PMB_DEVICE_ADDR, &H33)
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), "acadia_" & Guid.NewGuid().ToString("N") & ".txt")
        Try
            Using host = Hosted(New AcadiaRegisterMapUC)
                Dim map = DirectCast(host.Controls(0), AcadiaRegisterMapUC)
                ChooseFile(Sub() map.btnSaveRegisters.PerformClick(), path)
                Assert.Equal(3074, File.ReadAllLines(path).Length)
                UpdateWordRegisterValue(0, Acadia.PMB_DEVICE_ADDR, 0)
                ChooseFile(Sub() map.btnLoadConfigFile.PerformClick(), path)
            End Using
            Assert.Equal(&H33, GetWordRegisterValue(0, Acadia.PMB_DEVICE_ADDR))
            Assert.Equal(path, Device(0).ConfigFile)
        Finally
            File.Delete(path)
        End Try
    End Sub

    ' Device Mode tile: MPOL with VR13 and a 5 mV loop 2 VID step are stored in their registers and
    ' shown so when the dialog reopens.
    <Fact>
    Public Sub DeviceModeStoresMpolVr13AndTheVidStep()
        UseDevice("IR35212")
        Using host = Hosted(New AcadiaDesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaDesignToolsUC)
            OnDialog(Of AcadiaDeviceMode)(Sub() Click(tiles.PicBox(0)),
                Sub(f)
                    f.radMPOL.Checked = True
                    f.radVR13.Checked = True
                    f.radLoop2VID5.Checked = True
                    f.btnApply.PerformClick()
                End Sub)
            Assert.Equal(1, GetWordRegisterValue(0, Acadia.INTEL_MPOL_MODE))
            Assert.Equal(1, GetWordRegisterValue(0, Acadia.VR13_MODE))
            Assert.Equal(0, GetWordRegisterValue(0, Acadia.IMVP8_MODE))
            Assert.Equal(0, GetWordRegisterValue(0, Acadia.L1_SVID_VID_STEP_SEL))
            OnDialog(Of AcadiaDeviceMode)(Sub() Click(tiles.PicBox(0)),
                Sub(f)
                    Assert.True(f.radMPOL.Checked)
                    Assert.True(f.radVR13.Checked)
                    Assert.True(f.radLoop2VID5.Checked)
                    ' VR12.0 clears every mode bit the previous mode left
                    f.radVR12.Checked = True
                    f.btnApply.PerformClick()
                End Sub)
            Assert.Equal(0, GetWordRegisterValue(0, Acadia.VR13_MODE))
            Assert.Equal(0, GetWordRegisterValue(0, Acadia.VR125_MODE_NVM))
            Assert.Equal(0, GetWordRegisterValue(0, Acadia.IMVP8_MODE))
            Assert.Equal("VR12.0", Device(0).VRMode)
        End Using
    End Sub

    ' PID tile: the host form holds one AcadiaPIDUC per loop; Kp, Ki, Kd, Kpole1 and Kpole2 changed
    ' on loop 2 go into loop 2's registers only.
    <Fact>
    Public Sub PidHostGivesEachLoopItsPanel()
        UseDevice("IR35212")
        Dim loop1Registers = {Acadia.L0_KP, Acadia.L0_KI, Acadia.L0_KD, Acadia.L0_KPOLE1, Acadia.L0_KPOLE2}
        Dim loop1Values = loop1Registers.Select(Function(r) GetWordRegisterValue(0, r)).ToList()
        Using host = Hosted(New AcadiaDesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaDesignToolsUC)
            OnDialog(Of AcadiaPID)(Sub() Click(tiles.PicBox(1)),
                Sub(f)
                    Assert.Equal(2, f.cboLoop.Items.Count)
                    f.cboLoop.SelectedIndex = 1
                    Application.DoEvents()
                    Dim loop2 = f.Controls.OfType(Of AcadiaPIDUC)().ElementAt(1)
                    Assert.True(loop2.Visible)
                    For Each gain In {Tuple.Create(loop2.nudKp, Acadia.L1_KP), Tuple.Create(loop2.nudKi, Acadia.L1_KI), Tuple.Create(loop2.nudKd, Acadia.L1_KD),
                                      Tuple.Create(loop2.nudKpole1, Acadia.L1_KPOLE1), Tuple.Create(loop2.nudKpole2, Acadia.L1_KPOLE2)}
                        gain.Item1.Value = If(gain.Item1.Value = 7, 8, 7)
                        Assert.Equal(CInt(gain.Item1.Value), GetWordRegisterValue(0, gain.Item2))
                    Next
                End Sub)
        End Using
        Assert.Equal(loop1Values, loop1Registers.Select(Function(r) GetWordRegisterValue(0, r)))
    End Sub

    ' Power Saving tile: the dialog shows the image's phase threshold and Apply writes the changed
    ' settings of both loops.
    <Fact>
    Public Sub PowerSavingShowsAndAppliesThePhaseSettings()
        UseDevice("IR35212")
        UpdateWordRegisterValue(0, Acadia.LOOP_1_PHASE1_THRESH, 5)
        Using host = Hosted(New AcadiaDesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaDesignToolsUC)
            OnDialog(Of AcadiaPowerSaving)(Sub() Click(tiles.PicBox(2)),
                Sub(f)
                    Assert.Equal(5, f.tkbLoop1Phase1Thresh.Value)
                    f.tkbLoop1Phase1Thresh.Value = 7
                    f.nudLoop2DePw.Value = 3
                    f.chkLoop2AutoPsMode.Checked = True
                    f.btnApply.PerformClick()
                End Sub)
        End Using
        Assert.Equal(7, GetWordRegisterValue(0, Acadia.LOOP_1_PHASE1_THRESH))
        Assert.Equal(3, GetWordRegisterValue(0, Acadia.L1_DIODE_EMU_PW))
        Assert.Equal(1, GetWordRegisterValue(0, Acadia.L1_AUTO_PS_MODE))
    End Sub

    ' Checker tile (Utilities): a PMBus address of 0 is listed with 0x40, and Fix All writes it.
    <Fact>
    Public Sub CheckerReplacesAZeroPmbusAddress()
        UseDevice("IR35212")
        UpdateWordRegisterValue(0, Acadia.PMB_DEVICE_ADDR, 0)
        Using host = Hosted(New AcadiaUtilitiesUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaUtilitiesUC)
            OnDialog(Of AcadiaChecker)(Sub() Click(tiles.PicBox(0)),
                Sub(f)
                    f.btnCheck.PerformClick()
                    Assert.Equal("64", RowOf(f.lvwChecker, "pmb_device_addr").SubItems(4).Text)
                    f.btnFixAll.PerformClick()
                End Sub)
        End Using
        Assert.Equal(64, GetWordRegisterValue(0, Acadia.PMB_DEVICE_ADDR))
    End Sub

    ' Checker rules: IMON_MAX_CODE follows the loop 1 ICC max band (32 to 63 A wants 2), and an ICC
    ' max of 128 A or more is past every band, so IMON_MAX_CODE is not listed.
    <Fact>
    Public Sub CheckerTakesTheImonCodeFromTheIccMaxBand()
        UseDevice("IR35212")
        UpdateWordRegisterValue(0, Acadia.IMON_MAX_CODE, 0)
        Using host = Hosted(New AcadiaUtilitiesUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaUtilitiesUC)
            UpdateWordRegisterValue(0, Acadia.L0_ICC_MAX, 40)
            OnDialog(Of AcadiaChecker)(Sub() Click(tiles.PicBox(0)),
                Sub(f)
                    f.btnCheck.PerformClick()
                    Assert.Equal("2", RowOf(f.lvwChecker, "imon_max_code").SubItems(4).Text)
                End Sub)
            UpdateWordRegisterValue(0, Acadia.L0_ICC_MAX, 200)
            OnDialog(Of AcadiaChecker)(Sub() Click(tiles.PicBox(0)),
                Sub(f)
                    f.btnCheck.PerformClick()
                    Assert.Null(RowOf(f.lvwChecker, "imon_max_code"))
                End Sub)
        End Using
    End Sub

    ' PID panel: the gain, zero and poles shown for a Kp are the ones Pole/Zero to PID turns back
    ' into the same Kp, and a changed Kp changes the gain shown.
    <Fact>
    Public Sub PidAndPoleZeroGiveEachOtherBack()
        UseDevice("IR35212")
        Using host = Hosted(New AcadiaDesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaDesignToolsUC)
            OnDialog(Of AcadiaPID)(Sub() Click(tiles.PicBox(1)),
                Sub(f)
                    Dim loop1 = f.Controls.OfType(Of AcadiaPIDUC)().First()
                    loop1.nudKp.Value = 30
                    Dim gain = loop1.nudPoleZeroGain.Value
                    loop1.nudKp.Value = 38
                    Assert.NotEqual(gain, loop1.nudPoleZeroGain.Value)
                    loop1.btnPoleZero2Pid.PerformClick()
                    Assert.Equal(38, loop1.nudKp.Value)
                    Assert.Equal(38, GetWordRegisterValue(0, Acadia.L0_KP))
                End Sub)
        End Using
    End Sub

    ' Checker rules: a loop 1 with its output disabled has no phases, so its phase current limit
    ' (1.5 x ICC max / phases) is not checked.
    <Fact>
    Public Sub CheckerSkipsThePhaseLimitOfALoopWithNoPhases()
        UseDevice("IR35212")
        UpdateWordRegisterValue(0, Acadia.DISABLE_OUTPUT, 1)
        UpdateWordRegisterValue(0, Acadia.L0_ICC_MAX, 40)
        Using host = Hosted(New AcadiaUtilitiesUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaUtilitiesUC)
            OnDialog(Of AcadiaChecker)(Sub() Click(tiles.PicBox(0)),
                Sub(f)
                    f.btnCheck.PerformClick()
                    Assert.Null(RowOf(f.lvwChecker, "L0_phase_current_limit"))
                End Sub)
        End Using
    End Sub

    ' PID panel on a 5-phase loop: Pole/Zero to PID on the gain, zeros and poles that a set of
    ' gains shows gives those gains back.
    <Fact>
    Public Sub PoleZeroToPidGivesBackTheGainsOfItsTargets()
        UseDevice("IR35212")
        UpdateWordRegisterValue(0, Acadia.LOOP_1_PHASE_ACTIVE_MAX_TRIM, 7)
        UpdateWordRegisterValue(0, Acadia.LOOP_1_PHASE_ACTIVE_MAX, 4)
        Using host = Hosted(New AcadiaDesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaDesignToolsUC)
            OnDialog(Of AcadiaPID)(Sub() Click(tiles.PicBox(1)),
                Sub(f)
                    Dim loop1 = f.Controls.OfType(Of AcadiaPIDUC)().First()
                    Dim gains = {loop1.nudKp, loop1.nudKi, loop1.nudKd, loop1.nudKpole1, loop1.nudKpole2}
                    Dim targets = {loop1.nudPoleZeroGain, loop1.nudZero1, loop1.nudZero2, loop1.nudPole1, loop1.nudPole2}
                    Dim codes = {30D, 30D, 30D, 8D, 8D}
                    For k = 0 To 4 : gains(k).Value = codes(k) : Next
                    Dim shown = targets.Select(Function(t) t.Value).ToArray()
                    For k = 0 To 4 : gains(k).Value = codes(k) - 3 : Next
                    For k = 0 To 4 : targets(k).Value = shown(k) : Next
                    loop1.btnPoleZero2Pid.PerformClick()
                    Assert.Equal(codes, gains.Select(Function(g) g.Value).ToArray())
                End Sub)
        End Using
    End Sub

    ' Device Status tile: a loop that reports only an over-temperature fault (fail code bit 7)
    ' marks only the OTP row of its column.
    <Fact>
    Public Sub DeviceStatusMarksOnlyTheFaultReported()
        DeviceStatusMarksOnlyOtp(Of AcadiaDeviceStatus)("IR35212", Function() New AcadiaUtilitiesUC)
    End Sub

    ' The Device Status tile (tile 1) of an Acadia-family part, on a loop 1 that reports only an
    ' over-temperature fault: the status window of type T marks the OTP row of loop 1 alone.
    Friend Shared Sub DeviceStatusMarksOnlyOtp(Of T As Form)(part As String, utilities As Func(Of AcadiaDesignToolsUC))
        UseDevice(part)
        Device(0).LoopNumber(0).PMBusOK = 2 : Device(0).LoopNumber(1).PMBusOK = 2
        Device(0).LoopNumber(0).FailCode = &H80
        Using host = Hosted(utilities())
            Dim tiles = DirectCast(host.Controls(0), AcadiaDesignToolsUC)
            OnDialog(Of T)(Sub() Click(tiles.PicBox(1)),
                Sub(f)
                    GetType(T).GetMethod("Timer1_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
                    Dim faults = DirectCast(Find(f, "lvwFault"), ListView)
                    Assert.Equal(Drawing.Color.Coral, faults.Items(0).SubItems(1).BackColor)
                    For row = 1 To 5
                        Assert.Equal(Drawing.Color.White, faults.Items(row).SubItems(1).BackColor)
                    Next
                    Assert.Equal(Drawing.Color.White, faults.Items(0).SubItems(2).BackColor)
                End Sub)
        End Using
    End Sub

End Class
