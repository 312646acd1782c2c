Imports ElviNex.AcadiaR1RegisterList

' Acadia R1 family (IR3520xR1): its register map page (trees, standard configurations, multi-image
' config files, Write All/Read All on the dongle stand-in) and the tools of its tiles.
Public Class AcadiaR1Tests
    Implements IDisposable

    ' Leaves the bus without chips, and the program offline, for the tests that follow.
    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
        OpenUsbDevice()
        OnlineMode = False : ForceI2cPMBusOk = False
    End Sub

    ' A loop 2 field written from its tree lands in loop 2's page of the image.
    <Fact>
    Public Sub RegisterMapWritesALoopField()
        UseDevice("IR35212R1")
        Using host = Hosted(New AcadiaR1RegisterMapUC)
            Dim map = DirectCast(host.Controls(0), AcadiaR1RegisterMapUC)
            map.tbcRegisterTree.SelectedTab = map.tabLoop1
            map.trvRegisterLoop1.SelectedNode = FindNode(map.trvRegisterLoop1.Nodes, Function(n) n.Text = "P Term")
            map.nudTreeValue.Value = 21
            map.btnTreeWrite.PerformClick()
            Assert.Equal(21, GetWordRegisterValue(0, AcadiaR1.L1_KP))
            Assert.NotEqual(21, GetWordRegisterValue(0, AcadiaR1.L0_KP))
        End Using
    End Sub

    ' Load Standard: the IR35215 6+1 VCORE-VSA preset becomes the image, row by its address.
    <Fact>
    Public Sub LoadStandardPutsThePresetInTheImage()
        UseDevice("IR35215R1")
        Dim preset = IR35215_VCOREVSA_6PLUS1.ConfigurationFile
        For i = 0 To 3071
            Device(0).Buffer(i) = "EE"
        Next
        Using host = Hosted(New AcadiaR1RegisterMapUC)
            DirectCast(host.Controls(0), AcadiaR1RegisterMapUC).tsmIR35215Std61VCOREVSA.PerformClick()
        End Using
        For row = 0 To preset.GetUpperBound(0)
            Assert.Equal(preset(row, 1), Device(0).Buffer(CInt("&H" & preset(row, 0))))
        Next
        Assert.Equal("EE", Device(0).Buffer(&H8)) ' no row for 0x0008
    End Sub

    ' Write All puts the image on the chip (the dongle stand-in); Read All after the image was
    ' changed gives the written value back.
    <Fact>
    Public Sub WriteAllThenReadAllOnTheDongle()
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", "0x10:AcadiaR1:0x5A:0x40,0x41")
        UseDevice("IR35212R1")
        Assert.True(OpenUsbDevice())
        OnlineMode = True : ForceI2cPMBusOk = True
        UpdateWordRegisterValue(0, AcadiaR1.PMB_DEVICE_ADDR, &H44)
        UpdateWordRegisterValue(0, AcadiaR1.L1_KP, 19)
        Using host = Hosted(New AcadiaR1RegisterMapUC)
            Dim map = DirectCast(host.Controls(0), AcadiaR1RegisterMapUC)
            map.btnWriteAllRegister.PerformClick()
            Assert.True(Device(0).InSync)
            UpdateWordRegisterValue(0, AcadiaR1.PMB_DEVICE_ADDR, 0)
            UpdateWordRegisterValue(0, AcadiaR1.L1_KP, 0)
            map.btnReadAllRegister.PerformClick()
        End Using
        Assert.Equal(&H44, GetWordRegisterValue(0, AcadiaR1.PMB_DEVICE_ADDR))
        Assert.Equal(19, GetWordRegisterValue(0, AcadiaR1.L1_KP))
    End Sub

    ' Device Mode tile: PMBus as loop 1's Vout source and a 5 mV loop 1 VID step are stored.
    <Fact>
    Public Sub DeviceModeStoresVoutSourceAndVidStep()
        UseDevice("IR35212R1")
        Using host = Hosted(New AcadiaR1DesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaR1DesignToolsUC)
            OnDialog(Of AcadiaR1DeviceMode)(Sub() Click(tiles.PicBox(0)),
                Sub(f)
                    f.radPMBusLoop1.Checked = True
                    f.radLoop1VID5.Checked = True
                    f.btnApply.PerformClick()
                End Sub)
            Assert.Equal(1, GetWordRegisterValue(0, AcadiaR1.L0_SEL_SVID_OR_PMBUS))
            Assert.Equal(0, GetWordRegisterValue(0, AcadiaR1.L0_SVID_VID_STEP_SEL))
            OnDialog(Of AcadiaR1DeviceMode)(Sub() Click(tiles.PicBox(0)), Sub(f) Assert.True(f.radPMBusLoop1.Checked))
        End Using
    End Sub

    ' PID tile: the host form holds AcadiaR1PIDUC panels; loop 1's Kp goes into L0_kp.
    <Fact>
    Public Sub PidLoop1PanelWritesItsKp()
        UseDevice("IR35212R1")
        Using host = Hosted(New AcadiaR1DesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaR1DesignToolsUC)
            OnDialog(Of AcadiaPID)(Sub() Click(tiles.PicBox(1)),
                Sub(f)
                    Dim loop1 = f.Controls.OfType(Of AcadiaR1PIDUC)().First()
                    loop1.nudKp.Value = If(loop1.nudKp.Value = 30, 31, 30)
                    Assert.Equal(CInt(loop1.nudKp.Value), GetWordRegisterValue(0, AcadiaR1.L0_KP))
                End Sub)
        End Using
    End Sub

    ' PID tile of the Acadia, R1, R2, AcadieR0 and Evsanor families: the auto-tune tab is shown to
    ' a designer user level (FAE) and to no other user.
    <Fact>
    Public Sub PidAutoTuneTabIsShownToDesignerUsers()
        Dim tools As New Dictionary(Of String, Func(Of AcadiaDesignToolsUC)) From {
            {"IR35212", Function() New AcadiaDesignToolsUC}, {"IR35212R1", Function() New AcadiaR1DesignToolsUC},
            {"IR35212R2", Function() New AcadiaR2DesignToolsUC}, {"XDPE11280AR0", Function() New AcadieR0DesignToolsUC},
            {"IR35221", Function() New EvsanorDesignToolsUC}}
        Try
            For Each part In tools.Keys
                If part.EndsWith("R2") Then OnDialog(Of StandardConfigFileSelect)(Sub() UseDevice(part), Sub(f) f.btnOK.PerformClick()) Else UseDevice(part)
                For Each level In {"", "FAE"}
                    Board.UserLevel = level
                    Using host = Hosted(tools(part)())
                        OnDialog(Of AcadiaPID)(Sub() Click(DirectCast(host.Controls(0), AcadiaDesignToolsUC).PicBox(1)),
                            Sub(f) Assert.Equal(level = "FAE", DirectCast(Find(f, "tbcPID"), TabControl).TabPages.ContainsKey("tabPIDAutoTune")))
                    End Using
                Next
            Next
        Finally
            Board.UserLevel = ""
        End Try
    End Sub

    ' PI Sense Network tile: an Iin config of 6 is shown as the PI-network entry and stored as 5;
    ' a 2 mOhm shunt gives scale 1 at amplifier gain 20 (code 0).
    <Fact>
    Public Sub PiSenseNetworkMapsTheIinConfigAndTheShunt()
        UseDevice("IR35212R1")
        UpdateWordRegisterValue(0, AcadiaR1.IIN_CONFIG_SELECT, 6)
        Using host = Hosted(New AcadiaR1DesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaR1DesignToolsUC)
            OnDialog(Of AcadiaR1PISenseNetwork)(Sub() Click(tiles.PicBox(2)),
                Sub(f)
                    Assert.Equal(4, f.cboIinConfig.SelectedIndex)
                    Assert.Equal(5, GetWordRegisterValue(0, AcadiaR1.IIN_CONFIG_SELECT))
                    f.chkEnPiCalCorrection.Checked = True
                    f.cboRshunt.SelectedIndex = 1
                    f.btnApply.PerformClick()
                End Sub)
        End Using
        Assert.Equal(1, GetWordRegisterValue(0, AcadiaR1.INPUT_CURRENT_SCALE))
        Assert.Equal(0, GetWordRegisterValue(0, AcadiaR1.PI_IIN_OUTPUT_AMP_GAIN))
        Assert.Equal(1, GetWordRegisterValue(0, AcadiaR1.PI_CAL_CORRECT_EN))
    End Sub

    ' Checker tile: a reserved I2C address (0x28) is listed with 0x10, and Fix All writes it.
    <Fact>
    Public Sub CheckerReplacesAReservedI2cAddress()
        UseDevice("IR35212R1")
        UpdateWordRegisterValue(0, AcadiaR1.I2C_DEVICE_ADDR, &H28)
        ' settings the checker warns about in a message box are kept as it wants them
        UpdateWordRegisterValue(0, AcadiaR1.AUTO_LOW_POWER_EN, 0)
        UpdateWordRegisterValue(0, AcadiaR1.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
        UpdateWordRegisterValue(0, AcadiaR1.PWM_EN_ATS_LOOP_1, 0)
        UpdateWordRegisterValue(0, AcadiaR1.PWM_EN_ATS_LOOP_2, 0)
        UpdateWordRegisterValue(0, AcadiaR1.POR_SLEEP_MODE_EN, 0)
        Using host = Hosted(New AcadiaR1UtilitiesUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaR1UtilitiesUC)
            OnDialog(Of AcadiaR1Checker)(Sub() Click(tiles.PicBox(0)),
                Sub(f)
                    f.btnCheck.PerformClick()
                    Assert.Equal("16", RowOf(f.lvwChecker, "i2c_device_addr").SubItems(4).Text)
                    f.btnFixAll.PerformClick()
                End Sub)
        End Using
        Assert.Equal(&H10, GetWordRegisterValue(0, AcadiaR1.I2C_DEVICE_ADDR))
    End Sub

    ' Checker tile, IR35212 5+1 layout: loop 1 set to four phases (count minus one = 3) passes.
    <Fact>
    Public Sub CheckerPassesAFourPhaseLoop1()
        UseDevice("IR35212R1")
        UpdateWordRegisterValue(0, AcadiaR1.LOOP_1_PHASE_ACTIVE_MAX, 3)
        UpdateWordRegisterValue(0, AcadiaR1.AUTO_LOW_POWER_EN, 0)
        UpdateWordRegisterValue(0, AcadiaR1.PS3_ISENSE_SHUTDOWN_DISABLE, 1)
        UpdateWordRegisterValue(0, AcadiaR1.PWM_EN_ATS_LOOP_1, 0)
        UpdateWordRegisterValue(0, AcadiaR1.PWM_EN_ATS_LOOP_2, 0)
        Using host = Hosted(New AcadiaR1UtilitiesUC)
            Dim tiles = DirectCast(host.Controls(0), AcadiaR1UtilitiesUC)
            OnDialog(Of AcadiaR1Checker)(Sub() Click(tiles.PicBox(0)),
                Sub(f)
                    f.radIR3521251VR13.Checked = True
                    f.btnCheck.PerformClick()
                    Assert.Null(RowOf(f.lvwChecker, "loop_1_phase_active_max"))
                End Sub)
        End Using
    End Sub

    ' Device Status tile: a loop that reports only an over-temperature fault (fail code bit 7)
    ' marks only the OTP row of its column.
    <Fact>
    Public Sub DeviceStatusMarksOnlyTheFaultReported()
        AcadiaTests.DeviceStatusMarksOnlyOtp(Of AcadiaR1DeviceStatus)("IR35212R1", Function() New AcadiaR1UtilitiesUC)
    End Sub

End Class
