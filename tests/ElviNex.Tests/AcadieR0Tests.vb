Imports System.IO
Imports ElviNex.AcadieR0RegisterList

' AcadieR0 family (XDPE11280A): its 16-bit register map, its config files and the tools of its
' tiles (which open as dialogs), on an added device.
Public Class AcadieR0Tests

    ' A field written from the Common tree and a word written from the word box land in the image
    ' in the byte order the register list reads.
    <Fact>
    Public Sub RegisterMapWritesAFieldAndAWord()
        UseDevice("XDPE11280AR0")
        Using host = Hosted(New AcadieR0RegisterMapUC)
            Dim map = DirectCast(host.Controls(0), AcadieR0RegisterMapUC)
            map.trvRegisterCommon.SelectedNode = FindNode(map.trvRegisterCommon.Nodes, Function(n) n.Text = "Phase 2 on Threshold")
            map.nudTreeValue.Value = 9
            map.btnTreeWrite.PerformClick()
            Assert.Equal(9, GetWordRegisterValue(0, AcadieR0.LOOP_1_PHASE1_THRESH))
            map.txtWordAddress.Text = "5E"
            map.txtWordData.Text = "1234"
            map.btnWordWrite.PerformClick()
            Assert.Equal(&H1234, GetWordRegisterValue(0, AcadieR0.USER_PASSWORD))
            map.txtWordData.Text = ""
            map.btnWordRead.PerformClick()
            Assert.Equal("1234", map.txtWordData.Text)
        End Using
    End Sub

    ' Package Config (register map, designer users): the pin functions chosen are packed pin 37 (2
    ' bits), pin 33, pin 20 into package_config, and shown again when the dialog reopens.
    <Fact>
    Public Sub PackageConfigPacksThePinFunctions()
        UseDevice("XDPE11280AR0")
        Board.UserLevel = "FAE"
        Try
            Using host = Hosted(New AcadieR0RegisterMapUC)
                Dim map = DirectCast(host.Controls(0), AcadieR0RegisterMapUC)
                OnDialog(Of AcadieR0PackageConfigSettings)(Sub() map.btnPackageConfig.PerformClick(),
                    Sub(f)
                        f.cboPin37.SelectedIndex = 1
                        f.cboPin33.SelectedIndex = 1
                        f.cboPin20.SelectedIndex = 0
                        f.btnSaveSettings.PerformClick()
                    End Sub)
                Assert.Equal(6, GetWordRegisterValue(0, AcadieR0.PACKAGE_CONFIG))
                OnDialog(Of AcadieR0PackageConfigSettings)(Sub() map.btnPackageConfig.PerformClick(),
                    Sub(f) Assert.Equal(1, f.cboPin37.SelectedIndex))
            End Using
        Finally
            Board.UserLevel = ""
        End Try
    End Sub

    ' Saved then loaded, the file gives back the image, with the password given at saving in
    ' user_password; the device keeps its own password.
    <Fact>
    Public Sub ConfigFileRoundTripCarriesTheSavedPassword()
        UseDevice("XDPE11280AR0")
        UpdateWordRegisterValue(0, AcadieR0.USER_PASSWORD, &H1111)
        Dim path = IO.Path.GetTempFileName()
        Try
            AcadieR0RegisterMapUC.SaveAcadieR0ConfigFile(0, path, &HBEEF)
            Assert.Equal(&H1111, GetWordRegisterValue(0, AcadieR0.USER_PASSWORD))
            Dim saved = CType(Device(0).Buffer.Clone, String())
            For i = 0 To 3071
                Device(0).Buffer(i) = "00"
            Next
            Dim image = AcadieR0RegisterMapUC.LoadAcadieR0ConfigFile(0, path)
            Assert.Equal(3072, image.Length)
            Assert.Equal(&HBEEF, GetWordRegisterValue(image, AcadieR0.USER_PASSWORD))
            For i = 0 To 3071
                If i <> AcadieR0.USER_PASSWORD.Address And i <> AcadieR0.USER_PASSWORD.Address + 1 Then Assert.Equal(saved(i), image(i))
            Next
        Finally
            File.Delete(path)
        End Try
    End Sub

    ' PI Sense Network tile: with PI calibration on and Iin from the PI network, a 5 mOhm shunt gives
    ' 50 mV/A (scale 2) at amplifier gain 10, a 1 mOhm shunt 20 mV/A (scale 0) at gain 20; a 500 mOhm
    ' Rdson gives the gain adjust 0.11 x 128 = 14.
    <Fact>
    Public Sub PiSenseNetworkSetsScaleGainAndAdjustFromTheShunt()
        UseDevice("XDPE11280AR0")
        Using host = Hosted(New AcadieR0DesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadieR0DesignToolsUC)
            OnDialog(Of AcadieR0PISenseNetwork)(Sub() Click(tiles.PicBox(2)),
                Sub(f)
                    f.chkEnPiCalCorrection.Checked = True
                    f.cboIinConfig.SelectedIndex = 4
                    f.cboRshunt.SelectedIndex = 3
                    f.nudRdson.Value = 500
                    f.btnApply.PerformClick()
                    Assert.Equal(2, GetWordRegisterValue(0, AcadieR0.INPUT_CURRENT_SCALE))
                    Assert.Equal(1, GetWordRegisterValue(0, AcadieR0.PI_IIN_OUTPUT_AMP_GAIN))
                    Assert.Equal(14, GetWordRegisterValue(0, AcadieR0.IIN_GAIN_ADJ))
                    Assert.Equal(4, GetWordRegisterValue(0, AcadieR0.IIN_CONFIG_SELECT))
                    f.cboRshunt.SelectedIndex = 0
                    f.btnApply.PerformClick()
                    Assert.Equal(0, GetWordRegisterValue(0, AcadieR0.INPUT_CURRENT_SCALE))
                    Assert.Equal(0, GetWordRegisterValue(0, AcadieR0.PI_IIN_OUTPUT_AMP_GAIN))
                End Sub)
        End Using
    End Sub

    ' Multi-Image Config tile: the image picked from a multi-image file (CRC32-checked) becomes the
    ' device image.
    <Fact>
    Public Sub MultiImageConfigLoadsThePickedImage()
        UseDevice("XDPE11280AR0")
        Dim body As New List(Of String) From {"//Family : AcadieR0"}
        For image = 1 To 2
            body.Add("[Image 0" & image & "]")
            body.Add("//Image Name: Board " & image)
            For row = 0 To &HBF
                body.Add(String.Join(" ", Enumerable.Range(0, 16).Select(Function(j) If(image = 1, "11", Hex((row * 16 + j) Mod 256).PadLeft(2, "0"c)))))
            Next
        Next
        body.Add("[End]")
        Dim path = IO.Path.GetTempFileName()
        Try
            File.WriteAllLines(path, {"//CRC32 : 0x" & Hex(CalculateCRC32(body.ToArray(), body.Count)).PadLeft(8, "0"c)}.Concat(body))
            Using host = Hosted(New AcadieR0UtilitiesUC)
                Dim tiles = DirectCast(host.Controls(0), AcadieR0UtilitiesUC)
                OnDialog(Of AcadieR0MicFileSelector)(Sub() ChooseFile(Sub() Click(tiles.PicBox(3)), path),
                    Sub(f)
                        Assert.Equal(2, f.cboConfigSelector.Items.Count)
                        f.cboConfigSelector.SelectedIndex = 1
                        f.btnOK.PerformClick()
                    End Sub)
            End Using
            Assert.Equal("00", Device(0).Buffer(&H100))
            Assert.Equal("2A", Device(0).Buffer(&H12A))
            Assert.False(Device(0).InSync)
        Finally
            File.Delete(path)
        End Try
    End Sub

    ' Power Saving tile: the dialog shows the image's settings and Apply writes the changed ones.
    <Fact>
    Public Sub PowerSavingShowsAndAppliesThePhaseSettings()
        UseDevice("XDPE11280AR0")
        UpdateWordRegisterValue(0, AcadieR0.LOOP_1_PHASE1_THRESH, 5)
        Using host = Hosted(New AcadieR0DesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadieR0DesignToolsUC)
            OnDialog(Of AcadieR0PowerSaving)(Sub() Click(tiles.PicBox(3)),
                Sub(f)
                    Assert.Equal(5, f.tkbLoop1Phase1Thresh.Value)
                    f.tkbLoop1Phase1Thresh.Value = 7
                    f.nudLoop1DePw.Value = 3
                    f.chkLoop1AutoPsMode.Checked = True
                    f.btnApply.PerformClick()
                End Sub)
        End Using
        Assert.Equal(7, GetWordRegisterValue(0, AcadieR0.LOOP_1_PHASE1_THRESH))
        Assert.Equal(3, GetWordRegisterValue(0, AcadieR0.L0_DIODE_EMU_PW))
        Assert.Equal(1, GetWordRegisterValue(0, AcadieR0.L0_AUTO_PS_MODE))
    End Sub

    ' Device Mode tile: the dialog shows the VR mode the image holds; VR13 HC is stored as protocol 4
    ' with HC active, and shown so again.
    <Fact>
    Public Sub DeviceModeShowsAndStoresTheVrMode()
        UseDevice("XDPE11280AR0")
        UpdateWordRegisterValue(0, AcadieR0.SVID_PROTOCOL_ID, 5)
        Using host = Hosted(New AcadieR0DesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadieR0DesignToolsUC)
            OnDialog(Of AcadieR0DeviceMode)(Sub() Click(tiles.PicBox(0)),
                Sub(f)
                    Assert.True(f.radIMVP8.Checked)
                    f.radVR13HC.Checked = True
                    f.btnApply.PerformClick()
                End Sub)
            Assert.Equal(4, GetWordRegisterValue(0, AcadieR0.SVID_PROTOCOL_ID))
            Assert.Equal(1, GetWordRegisterValue(0, AcadieR0.L0_VR13_HC_ACTIVE))
            OnDialog(Of AcadieR0DeviceMode)(Sub() Click(tiles.PicBox(0)), Sub(f) Assert.True(f.radVR13HC.Checked))
        End Using
    End Sub

    ' Device Mode tile: VR13 HC applied stays the device's VR mode, the name Protection checks for
    ' its HC ICC_MAX.
    <Fact>
    Public Sub DeviceModeKeepsVr13HcAsTheVrMode()
        UseDevice("XDPE11280AR0")
        UpdateWordRegisterValue(0, AcadieR0.SVID_PROTOCOL_ID, 4)
        Using host = Hosted(New AcadieR0DesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadieR0DesignToolsUC)
            OnDialog(Of AcadieR0DeviceMode)(Sub() Click(tiles.PicBox(0)),
                Sub(f)
                    f.radVR13HC.Checked = True
                    f.btnApply.PerformClick()
                End Sub)
        End Using
        Assert.Equal("VR13HC", Device(0).VRMode)
    End Sub

    ' Protection tile: with loop 1 OVP relative and UVP absolute, the UV limit sits one combo step
    ' per 0.05 V below Vout (1.0 V, exponent -9): step 1 gives 0.9 V, not 0.
    <Fact>
    Public Sub ProtectionWritesTheAbsoluteUvpLimitBelowVout()
        UseDevice("XDPE11280AR0")
        UpdatePmbRegisterValue(0, 0, &H20, &H17, 0)
        UpdatePmbRegisterValue(0, 0, &H8B, 0, 2)
        Using host = Hosted(New AcadieR0DesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadieR0DesignToolsUC)
            OnDialog(Of AcadieR0Protection)(Sub() Click(tiles.PicBox(4)),
                Sub(f)
                    f.cboLoop1ReltiveOVPThrEn.SelectedIndex = 1
                    f.cboLoop1ReltiveUVPThrEn.SelectedIndex = 0
                    f.cboLoop1UvpThreshold.SelectedIndex = 1
                    f.btnApply.PerformClick()
                End Sub)
        End Using
        Assert.Equal(0.9, GetPmbRegisterValue(0, 0, &H44, True), 2)
    End Sub

    ' Protection tile: phase current limits go in 0.5 A codes; the top value 127.5 A means the limit
    ' is off (code 255).
    <Fact>
    Public Sub ProtectionStoresPhaseCurrentLimitsInHalfAmps()
        UseDevice("XDPE11280AR0")
        Using host = Hosted(New AcadieR0DesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadieR0DesignToolsUC)
            OnDialog(Of AcadieR0Protection)(Sub() Click(tiles.PicBox(4)),
                Sub(f)
                    f.nudLoop1PhaseCurrentLimit.Value = 40.5D
                    f.nudLoop2PhaseCurrentLimit.Value = 127.5D
                    Assert.Equal("Disabled", f.lblLoop2PhaseCurrentLimit.Text)
                    f.btnApply.PerformClick()
                End Sub)
        End Using
        Assert.Equal(81, GetWordRegisterValue(0, AcadieR0.L0_PHASE_CURRENT_LIMIT))
        Assert.Equal(255, GetWordRegisterValue(0, AcadieR0.L1_PHASE_CURRENT_LIMIT))
    End Sub

    ' Protection tile: an OC response code the mode combo does not list (0xC8, shut down after one
    ' retry) opens with no mode shown and is written back unchanged.
    <Fact>
    Public Sub ProtectionKeepsAnUnlistedOcResponse()
        UseDevice("XDPE11280AR0")
        UpdateWordRegisterValue(0, AcadieR0.L0_CMD_IOUT_OC_FAULT_RESPONSE, &HC8)
        Using host = Hosted(New AcadieR0DesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadieR0DesignToolsUC)
            OnDialog(Of AcadieR0Protection)(Sub() Click(tiles.PicBox(4)),
                Sub(f)
                    Assert.Equal("", f.lblL1OCPMode.Text)
                    f.btnApply.PerformClick()
                End Sub)
        End Using
        Assert.Equal(&HC8, GetWordRegisterValue(0, AcadieR0.L0_CMD_IOUT_OC_FAULT_RESPONSE))
    End Sub

    ' Device Status tile: a loop that reports only an over-temperature fault (fail code bit 7)
    ' marks only the OTP row of its column.
    <Fact>
    Public Sub DeviceStatusMarksOnlyTheFaultReported()
        AcadiaTests.DeviceStatusMarksOnlyOtp(Of AcadieR0DeviceStatus)("XDPE11280AR0", Function() New AcadieR0UtilitiesUC)
    End Sub

    ' PID tile: the loop 2 panel puts a changed Kp code into loop 2's register of the image.
    <Fact>
    Public Sub PidLoop2PanelWritesItsKp()
        UseDevice("XDPE11280AR0")
        Using host = Hosted(New AcadieR0DesignToolsUC)
            Dim tiles = DirectCast(host.Controls(0), AcadieR0DesignToolsUC)
            OnDialog(Of AcadieR0PID)(Sub() Click(tiles.PicBox(1)),
                Sub(f)
                    f.cboLoop.SelectedIndex = 1
                    Application.DoEvents()
                    Dim loop2 = f.Controls.OfType(Of AcadieR0PIDUC)().ElementAt(1)
                    loop2.nudKp.Value = If(loop2.nudKp.Value = 30, 31, 30)
                    Assert.Equal(CInt(loop2.nudKp.Value), GetWordRegisterValue(0, AcadieR0.L1_KP))
                End Sub)
        End Using
    End Sub

    ' Write FT2 (register map, designer users), online on the dongle stand-in's chip at 0x10: the
    ' FT2 set reaches page 0xD, whose last byte (0xD4C) the word box reads back from the chip.
    <Fact>
    Public Sub WriteFT2ReachesPageD()
        UseDevice("XDPE11280AR0")
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", "0x10:AcadieR0:0x77:0x40,0x41")
        Board.UserLevel = "FAE"
        Try
            Assert.True(OpenUsbDevice())
            OnlineMode = True : ForceI2cPMBusOk = True
            Using host = Hosted(New AcadieR0RegisterMapUC)
                Dim map = DirectCast(host.Controls(0), AcadieR0RegisterMapUC)
                Device(0).Buffer(&HD4C) = "5A"
                map.btnWriteFT2.PerformClick()
                Device(0).Buffer(&HD4C) = "00"
                map.txtWordAddress.Text = "D4C"
                map.btnWordRead.PerformClick()
                Assert.Equal("5A", Device(0).Buffer(&HD4C))
            End Using
        Finally
            Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
            OpenUsbDevice()
            OnlineMode = False : ForceI2cPMBusOk = False : CheckBoardStatus = True
            Board.UserLevel = ""
        End Try
    End Sub

    ' Checker tile (Utilities): a PMBus address of 0 is listed with 0x40, and Fix All writes it.
    <Fact>
    Public Sub CheckerReplacesAZeroPmbusAddress()
        UseDevice("XDPE11280AR0")
        UpdateWordRegisterValue(0, AcadieR0.PMB_DEVICE_ADDR, 0)
        ' settings the checker warns about in a message box are kept as it wants them
        UpdateWordRegisterValue(0, AcadieR0.AUTO_LOW_POWER_EN, 0)
        UpdateWordRegisterValue(0, AcadieR0.PWM_EN_ATS_LOOP_1, 0)
        UpdateWordRegisterValue(0, AcadieR0.PWM_EN_ATS_LOOP_2, 0)
        Using host = Hosted(New AcadieR0UtilitiesUC)
            Dim tiles = DirectCast(host.Controls(0), AcadieR0UtilitiesUC)
            OnDialog(Of AcadieR0Checker)(Sub() Click(tiles.PicBox(0)),
                Sub(f)
                    f.btnCheck.PerformClick()
                    Assert.Equal("64", RowOf(f.lvwChecker, "pmb_device_addr").SubItems(4).Text)
                    f.btnFixAll.PerformClick()
                End Sub)
        End Using
        Assert.Equal(64, GetWordRegisterValue(0, AcadieR0.PMB_DEVICE_ADDR))
    End Sub

    ' Phase Current Calibration tile, online on the dongle stand-in's chip at 0x10 with the load
    ' tool's stand-in: confirmed with Yes, the run sets 30 A and turns the load on; the chip's
    ' READ_IOUT stays 0 A, so the gain steps up to its limit and the run ends in CleanupVRTT, whose
    ' message is logged only once the load was switched off.
    <Fact>
    Public Sub PhaseCurrentCalibrationRunsToItsEnd()
        UseDevice("XDPE11280AR0")
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", "0x10:AcadieR0:0x77:0x40,0x41")
        Try
            Assert.True(OpenUsbDevice())
            OnlineMode = True : ForceI2cPMBusOk = True
            Dim asked As String = Nothing
            Using f As New AcadieR0PhaseCurrentCalibration, poll As New Timer With {.Interval = 50}
                AddHandler poll.Tick, Sub(s, e)
                                          For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.GetType().Name.Contains("MessageBox")).ToList()
                                              asked = box.Text
                                              AllControls(box).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick()
                                          Next
                                      End Sub
                f.Show()
                poll.Start()
                f.btnCalibratePhaseCurrent.PerformClick()
                Dim log = f.txtCalibratePhaseCurrentsOutput.Lines.Where(Function(l) l <> "").ToList()
                Assert.Equal("Validate Parameter", asked)
                Assert.Equal({"Set Current to 30 A", "Turn on load"}, log.SkipWhile(Function(l) Not l.StartsWith("Set Current")).Take(2))
                Assert.Equal("New Slope Value (32) is greater than Maximum Gain Value (31)", log.Last())
            End Using
        Finally
            Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
            OpenUsbDevice()
            OnlineMode = False : ForceI2cPMBusOk = False : CheckBoardStatus = True
        End Try
    End Sub

End Class
