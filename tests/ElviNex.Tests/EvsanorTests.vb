Imports ElviNex.AcadiaR1RegisterList

' Evsanor family (IR35221): no Add Device menu item, so it is added by its part number as a design
' file or the bus scan adds it; its register map is the AcadiaR1 page over the Evsanor designer
' table, and its tools open from the Evsanor tiles.
Public Class EvsanorTests
    Implements IDisposable

    ' Leaves the bus without chips, and the program offline, for the tests that follow.
    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
        OpenUsbDevice()
    End Sub

    ' The map shows the Evsanor designer table and writes a Common field into the image.
    <Fact>
    Public Sub RegisterMapWritesAnEvsanorField()
        UseDevice("IR35221")
        Assert.Equal("Evsanor", Device(0).Family)
        Using host = Hosted(New AcadiaR1RegisterMapUC)
            Dim map = DirectCast(host.Controls(0), AcadiaR1RegisterMapUC)
            map.trvRegisterCommon.SelectedNode = FindNode(map.trvRegisterCommon.Nodes, Function(n) n.Text = "AVS Idle Enter Delay")
            map.nudTreeValue.Value = 77
            map.btnTreeWrite.PerformClick()
            Assert.Equal(77, GetWordRegisterValue(0, New stRegisterList("avs_idle_enter_delay", 36, 1, 7)))
        End Using
    End Sub

    ' Offset tile: a negative Iout offset is stored in quarter amps as 11-bit two's complement
    ' (PMBus IOUT_CAL_OFFSET) and read back; the Iin offset goes into its register.
    <Fact>
    Public Sub OffsetStoresANegativeIoutOffset()
        UseDevice("IR35221")
        Using host = Hosted(New EvsanorDesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), EvsanorDesignToolsUC)
            OnDialog(Of EvsanorOffset)(Sub() Click(tiles.PicBox(4)),
                Sub(f)
                    f.nudLoop1IoutOffset.Value = -1.5D
                    f.nudLoop1IinOffset.Value = 3
                    f.btnApply.PerformClick()
                End Sub)
            Assert.Equal(3, GetWordRegisterValue(0, AcadiaR1.L0_IIN_FIXED_OFFSET))
            OnDialog(Of EvsanorOffset)(Sub() Click(tiles.PicBox(4)), Sub(f) Assert.Equal(-1.5D, f.nudLoop1IoutOffset.Value))
        End Using
    End Sub

    ' Offset tile: each loop's SVID Vout offset goes into its register on Apply.
    <Fact>
    Public Sub OffsetStoresTheSvidVoutOffsets()
        UseDevice("IR35221")
        Using host = Hosted(New EvsanorDesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), EvsanorDesignToolsUC)
            OnDialog(Of EvsanorOffset)(Sub() Click(tiles.PicBox(4)),
                Sub(f)
                    f.nudLoop1SVIDVoutOffset.Value = 5
                    f.nudLoop2SVIDVoutOffset.Value = 6
                    f.btnApply.PerformClick()
                End Sub)
        End Using
        Assert.Equal(5, GetWordRegisterValue(0, AcadiaR1.L0_SVID_VOUT_OFFSET))
        Assert.Equal(6, GetWordRegisterValue(0, AcadiaR1.L1_SVID_VOUT_OFFSET))
    End Sub

    ' ATA tile: the host form holds one EvsanorATAUC per loop; with real-time tuning on, loop 2's
    ' overshoot threshold (4 mV steps) goes into loop 2's register only.
    <Fact>
    Public Sub AtaLoop2PanelWritesItsOvershootThreshold()
        UseDevice("IR35221")
        UpdateWordRegisterValue(0, AcadiaR1.L0_ERR_LTH, 2)
        Using host = Hosted(New EvsanorDesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), EvsanorDesignToolsUC)
            OnDialog(Of EvsanorATA)(Sub() Click(tiles.PicBox(2)),
                Sub(f)
                    f.cboLoop.SelectedIndex = 1
                    Dim loop2 = f.Controls.OfType(Of EvsanorATAUC)().ElementAt(1)
                    loop2.chkTuningOn.Checked = True
                    loop2.nudErrLth.Value = 15
                    Assert.Equal("60 mV", loop2.lblErrLth.Text)
                End Sub)
        End Using
        Assert.Equal(15, GetWordRegisterValue(0, AcadiaR1.L1_ERR_LTH))
        Assert.Equal(2, GetWordRegisterValue(0, AcadiaR1.L0_ERR_LTH))
    End Sub

    ' Loadline & NTC tile: a 1.25 mOhm loadline is stored as droop code 1.25 / 5 x 256 = 64 and
    ' kept on the loop as 1250.
    <Fact>
    Public Sub LoadlineIsStoredAsDroopCode()
        UseDevice("IR35221")
        Using host = Hosted(New EvsanorDesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), EvsanorDesignToolsUC)
            OnDialog(Of EvsanorLoadlineNTC)(Sub() Click(tiles.PicBox(3)),
                Sub(f)
                    f.Controls.OfType(Of EvsanorLoadlineNtcUC)().First().nudLoadline.Value = 1.25D
                    f.btnApply.PerformClick()
                End Sub)
        End Using
        Assert.Equal(64, GetWordRegisterValue(0, AcadiaR1.L0_CMD_VOUT_DROOP))
        Assert.Equal(1250.0!, Device(0).LoopNumber(0).VoutDroop)
    End Sub

    ' System Settings tile: the two loops share one PMBus address box value; Fsw and the
    ' temperature sensing mode (Traveler internal = 1) are stored on Apply.
    <Fact>
    Public Sub SystemSettingsStoreFswAndTemperatureSensing()
        UseDevice("IR35221")
        Dim fsw As Integer
        Using host = Hosted(New EvsanorDesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), EvsanorDesignToolsUC)
            OnDialog(Of EvsanorSystemSettings)(Sub() Click(tiles.PicBox(5)),
                Sub(f)
                    f.nudLoop1PMBus.Value = &H41
                    Assert.Equal(&H41, f.nudLoop2PMBus.Value)
                    fsw = CInt((f.nudLoop1Fsw.Minimum + f.nudLoop1Fsw.Maximum) / 2)
                    f.nudLoop1Fsw.Value = fsw
                    f.radLoop1TravelerInternal.Checked = True
                    f.btnApply.PerformClick()
                End Sub)
        End Using
        Assert.Equal(fsw, GetWordRegisterValue(0, AcadiaRegisterList.Acadia.L0_CMD_FREQUENCY_SWITCH))
        Assert.Equal(1, GetWordRegisterValue(0, AcadiaRegisterList.Acadia.L0_D2A_TSEN_SEL_MODE_TSEN))
    End Sub

    ' Device Mode tile: VR12.5 sets the VR12.5 mode bit (and clears VR13/IMVP8), and is shown so
    ' when the dialog reopens.
    <Fact>
    Public Sub DeviceModeStoresVr125()
        UseDevice("IR35221")
        UpdateWordRegisterValue(0, AcadiaR1.VR13_MODE, 1)
        Using host = Hosted(New EvsanorDesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), EvsanorDesignToolsUC)
            OnDialog(Of EvsanorDeviceMode)(Sub() Click(tiles.PicBox(0)),
                Sub(f)
                    f.radIntel.Checked = True
                    f.radVR125.Checked = True
                    f.btnApply.PerformClick()
                End Sub)
            Assert.Equal(1, GetWordRegisterValue(0, AcadiaR1.VR125_MODE_NVM))
            Assert.Equal(0, GetWordRegisterValue(0, AcadiaR1.VR13_MODE))
            Assert.Equal(1, GetWordRegisterValue(0, AcadiaR1.SVID_CLK_DATA_PULLUP_EN))
            OnDialog(Of EvsanorDeviceMode)(Sub() Click(tiles.PicBox(0)), Sub(f) Assert.True(f.radVR125.Checked))
        End Using
    End Sub

    ' PID tile: the host form holds EvsanorPIDUC panels; loop 1's Kp goes into L0_kp.
    <Fact>
    Public Sub PidLoop1PanelWritesItsKp()
        UseDevice("IR35221")
        Using host = Hosted(New EvsanorDesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), EvsanorDesignToolsUC)
            OnDialog(Of AcadiaPID)(Sub() Click(tiles.PicBox(1)),
                Sub(f)
                    Dim loop1 = f.Controls.OfType(Of EvsanorPIDUC)().First()
                    loop1.nudKp.Value = If(loop1.nudKp.Value = 30, 31, 30)
                    Assert.Equal(CInt(loop1.nudKp.Value), GetWordRegisterValue(0, AcadiaR1.L0_KP))
                End Sub)
        End Using
    End Sub

    ' PID panel: a 0 dB pole/zero gain turned into a Kp shows 0 dB again when turned back.
    <Fact>
    Public Sub PidKpGivesBackItsPoleZeroGain()
        UseDevice("IR35221")
        Using host = Hosted(New EvsanorDesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), EvsanorDesignToolsUC)
            OnDialog(Of AcadiaPID)(Sub() Click(tiles.PicBox(1)),
                Sub(f)
                    Dim loop1 = f.Controls.OfType(Of EvsanorPIDUC)().First()
                    loop1.nudPoleZeroGain.Value = 0
                    loop1.btnPoleZero2Pid.PerformClick()
                    loop1.btnPid2PoleZero.PerformClick()
                    Assert.Equal(0D, loop1.nudPoleZeroGain.Value)
                End Sub)
        End Using
    End Sub

    ' Online, an Evsanor chip at I2C 0x10 (PMBus 0x40, 0x41) and an Acadia at 0x20 on the dongle.
    Private Shared Sub EvsanorOnTheBus()
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", "0x10:Evsanor:0x6C:0x40,0x41;0x20:Acadia:0x5D:0x42,0x43")
        OnlineMode = True : ForceI2cPMBusOk = False
        Assert.True(OpenUsbDevice())
    End Sub

    ' Auto Populate reads the chip into the Evsanor image (product ID 6C at FC), and Read Board
    ' brings back what the chip holds over an offline edit.
    <Fact>
    Public Sub AutoPopulateAndReadBoardReadTheEvsanorImage()
        EvsanorOnTheBus()
        Using f As New MainForm
            f.Show()
            f.tsbPopulateDevice.PerformClick()
            Assert.Equal("Evsanor", Device(0).Family)
            Assert.Equal("6C", Device(0).Buffer(&HFC))
            Device(0).Buffer(&HFC) = "00"
            f.tsbReadBoard.PerformClick()
            Assert.Equal("6C", Device(0).Buffer(&HFC))
            f.Text = f.Text.Replace("*", "")
        End Using
    End Sub

    ' The board status poll finds the Evsanor chip and its loops, and the Acadia listed after it
    ' still decodes from its own bytes; a word written through the register map then reaches the
    ' chip.
    <Fact>
    Public Sub TheBoardPollMarksTheEvsanorReady()
        EvsanorOnTheBus()
        UseDevice("IR35221")
        OnlineMode = True : UsbOk = True
        Device.Add(New DeviceClass("IR35215", False))
        Device(1).i2cAddress = &H20
        TotalDevice = 2
        GetType(UsbCommandModule).GetMethod("GetBoardStatus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Nothing)
        For Each d In Device
            Assert.Equal(d.Family & " 2 2", d.Family & " " & d.i2cOK & " " & d.LoopNumber(1).PMBusOK)
        Next
        Using host = Hosted(New AcadiaR1RegisterMapUC)
            Dim map = DirectCast(host.Controls(0), AcadiaR1RegisterMapUC)
            map.txtWordAddress.Text = "0054"
            map.txtWordData.Text = "1234"
            map.btnWordWrite.PerformClick()
        End Using
        Assert.Equal(0, i2cWriteReg(&H10, &HFF, 0))
        Assert.Equal(CByte(&H34), I2cReadReg(&H10, &H54))
    End Sub

    ' IOUT_OC_FAULT_RESPONSE on an Evsanor loop takes the Acadia group's codes: Hiccup Forever
    ' reaches the chip as F8, the editor's Read shows it again, and Read Once reads it back.
    <Fact>
    Public Sub OcFaultResponseOnAnEvsanorLoopReadsBack()
        Using host As New Form
            Dim c = CommandEditor(Of C47UC)(host, "IOUT_OC_FAULT_RESPONSE")
            c.radHCForever.Checked = True
            c.btnWrite.PerformClick()
            c.radShutdown.Checked = True
            c.btnRead.PerformClick()
            Assert.True(c.radHCForever.Checked)
            Assert.Equal(CByte(&HF8), pmbReadByte(&H80, &H47))
            Device(0).LoopNumber(0).PMBusOK = 2
            ReadPMBusCommand(0, 0)
            Assert.Equal(CByte(&HF8), Device(0).LoopNumber(0).PMBusReadBuffer(CommandName2Index(0, 0, "IOUT_OC_FAULT_RESPONSE"), 1))
        End Using
    End Sub

    ' On Loop 2 the editor writes and reads at PAGE 1: its Shutdown comes back in Loop 2's Read
    ' Once and lands in Loop 2's image word (0x0A8E), and Loop 1 keeps its Hiccup Forever.
    <Fact>
    Public Sub OcFaultResponseOnLoop2StaysOnLoop2()
        Using host As New Form
            Dim c = CommandEditor(Of C47UC)(host, "IOUT_OC_FAULT_RESPONSE")
            c.radHCForever.Checked = True
            c.btnWrite.PerformClick()
            SelectedLoopIndex = 1
            c.radShutdown.Checked = True
            c.btnWrite.PerformClick()
            Assert.Equal("C0", Device(0).Buffer(&HA8E))
            Device(0).LoopNumber(1).PMBusOK = 2
            ReadPMBusCommand(0, 1)
            Assert.Equal(CByte(&HC0), Device(0).LoopNumber(1).PMBusReadBuffer(CommandName2Index(0, 1, "IOUT_OC_FAULT_RESPONSE"), 1))
            SelectedLoopIndex = 0
            c.btnRead.PerformClick()
            Assert.True(c.radHCForever.Checked)
        End Using
    End Sub

    ' MFR_MODEL, a block command, written on Loop 2 goes out at PAGE 1: the editor reads it back
    ' there, and Loop 1 keeps its own.
    <Fact>
    Public Sub MfrModelOnLoop2StaysOnLoop2()
        Using host As New Form
            Dim c = CommandEditor(Of C9AUC)(host, "MFR_MODEL")
            SelectedLoopIndex = 1
            c.txtMFRModel.Text = "5A"
            c.btnWrite.PerformClick()
            c.txtMFRModel.Text = "0"
            c.btnRead.PerformClick()
            Assert.Equal("5A", c.txtMFRModel.Text)
            SelectedLoopIndex = 0
            c.btnRead.PerformClick()
            Assert.Equal("00", c.txtMFRModel.Text)
        End Using
    End Sub

    ' The value editors encode and decode as the Acadia group's: 1.25 V at VOUT_MODE -9 reaches the
    ' chip as 0x0280, a 10 mV/A droop as 512 steps of 5/256, 60 A as 2 A steps at exponent +1, and
    ' the editor's Read (which takes VOUT_MODE from the loop's rows) shows the value again.
    <Theory>
    <InlineData("VOUT_COMMAND", &H21, "nudVout", 1.25, &H280)>
    <InlineData("VOUT_DROOP", &H28, "nudVoutDroop", 10, &H200)>
    <InlineData("IOUT_OC_FAULT_LIMIT", &H46, "nudIoutOCFaultLimit", 60, &H81E)>
    Public Sub ValueEditorsWriteTheAcadiaGroupsWord(command As String, code As Byte, box As String, value As Double, word As Integer)
        Using host As New Form
            Dim editor = CommandEditor(Of UserControl)(host, command)
            Device(0).LoopNumber(0).PMBusReadBuffer(CommandName2Index(0, 0, "VOUT_MODE"), 1) = &H17
            Button(editor, "btnRead").PerformClick()
            Dim number = DirectCast(Find(editor, box), NumericUpDown)
            number.Value = CDec(value)
            Button(editor, "btnWrite").PerformClick()
            Assert.Equal(word, CInt(BitConverter.ToUInt16(pmbReadWord(&H80, code), 0)))
            number.Value = number.Minimum
            Button(editor, "btnRead").PerformClick()
            Assert.Equal(CDec(value), number.Value)
        End Using
    End Sub

    ' The editor of command in the command panel, on the Evsanor chip of the bus with its first
    ' loop selected.
    Private Shared Function CommandEditor(Of T As Control)(host As Form, command As String) As T
        EvsanorOnTheBus()
        UseDevice("IR35221")
        OnlineMode = True : UsbOk = True
        Dim uc As New PMBusCommandUC
        host.Controls.Add(uc)
        host.Show()
        uc.LoadPMBusCommand("Evsanor Switcher")
        uc.AdjustCommand()
        uc.SetPMBusCommand(command)
        Return uc.Controls.OfType(Of T)().Single(Function(x) x.Visible)
    End Function

    ' Offline, Read Once fills the loop rows from the image: IOUT_OC_FAULT_RESPONSE C0 at Loop 1's
    ' word 0x068E shows as Shutdown.
    <Fact>
    Public Sub ReadOnceOfflineShowsTheImage()
        UseDevice("IR35221")
        Device(0).Buffer(&H68E) = "C0"
        Assert.Equal("Shutdown", LoopRowAfterReadOnce("IOUT_OC_FAULT_RESPONSE"))
    End Sub

    ' OT_FAULT_LIMIT 40 degrees C (Linear11 0x0028) shows as such, not raised to 64 as for
    ' families outside the Acadia group.
    <Fact>
    Public Sub OtFaultLimitShowsItsOwnTemperature()
        UseDevice("IR35221")
        Device(0).Buffer(&H69E) = "28"
        Assert.Equal("40 °C", LoopRowAfterReadOnce("OT_FAULT_LIMIT"))
    End Sub

    ' The Value column of the loop panel's row for command, as the loop is shown, after Read Once.
    Private Shared Function LoopRowAfterReadOnce(command As String) As String
        Using host = Hosted(New PMBusLoopUC)
            Dim panel = DirectCast(host.Controls(0), PMBusLoopUC)
            panel.PopulateCommand()
            panel.btnReadOnce.PerformClick()
            Return RowOf(DirectCast(Find(host, "lvwSummary"), ListView), command).SubItems(2).Text
        End Using
    End Function

End Class
