Imports ElviNex.BaxterRegisterList

' Baxter family (IR3580/81/84/91, ASP1257): the register map of the device panel and the tools of its
' Design Tools and Utilities tiles, on an added device (offline: the register image).
Public Class BaxterTests

    ' The map's tree writes a field into the image; the address box reads the register back.
    <Fact>
    Public Sub RegisterMapWritesAFieldAndReadsItsRegisterBack()
        UseDevice("IR3581")
        Using host = Hosted(New BaxterRegisterMapUC)
            Dim map = DirectCast(host.Controls(0), BaxterRegisterMapUC)
            SelectField(map.trvRegister, "Loop 1 Kp")
            map.nudTreeValue.Value = 45
            map.btnTreeWrite.PerformClick()
            Assert.Equal(45, GetRegisterValue(0, Baxter.LOOP_1_KP))
            map.txtRegisterAddress.Text = Hex(Baxter.LOOP_1_KP.Address)
            map.btnReadRegister.PerformClick()
            Assert.Equal(Device(0).Buffer(Baxter.LOOP_1_KP.Address), map.txtRegisterData.Text)
            map.txtRegisterData.Text = "5A"
            map.btnWriteRegister.PerformClick()
            Assert.Equal("5A", Device(0).Buffer(Baxter.LOOP_1_KP.Address))
        End Using
    End Sub

    ' The ASP1257 map has the Briveria fields (its own table); other parts' maps do not.
    <Fact>
    Public Sub Asp1257MapHasTheBriveriaFields()
        UseDevice("ASP1257")
        Using host = Hosted(New BaxterRegisterMapUC)
            Dim map = DirectCast(host.Controls(0), BaxterRegisterMapUC)
            SelectField(map.trvRegister, "Gamer Pin Enable")
            map.nudTreeValue.Value = 1
            map.btnTreeWrite.PerformClick()
            Assert.Equal(1, GetRegisterValue(0, Baxter.GAMER_PIN_EN))
        End Using
        UseDevice("IR3581")
        Using host = Hosted(New BaxterRegisterMapUC)
            Assert.Null(FindNode(DirectCast(host.Controls(0), BaxterRegisterMapUC).trvRegister.Nodes, Function(n) n.Text = "Gamer Pin Enable"))
        End Using
    End Sub

    ' PID tile: Apply writes each loop's Kp/Ki/Kd/Kpole codes into the image.
    <Fact>
    Public Sub PidToolAppliesTheLoopCoefficients()
        UseDevice("IR3581")
        Using tiles As New BaxterDesignToolsUC, f = tiles.ToolForm(2)
            f.Show()
            Dim loop1 = f.Controls.OfType(Of BaxterPIDUC).First()
            loop1.nudKp.Value = 20
            loop1.nudKi.Value = 30
            loop1.nudKpole2.Value = 9
            Button(f, "btnApply").PerformClick()
            Assert.Equal(20, GetRegisterValue(0, Baxter.LOOP_1_KP))
            Assert.Equal(30, GetRegisterValue(0, Baxter.LOOP_1_KI))
            Assert.Equal(9, GetRegisterValue(0, Baxter.LOOP_1_KPOLE2))
        End Using
    End Sub

    ' Checker tile: a register that breaks a rule is listed with its suggestion, and Fix All
    ' writes the suggestion into the image.
    <Fact>
    Public Sub CheckerListsARuleBreakAndFixAllRepairsIt()
        UseDevice("IR3581")
        UpdateRegisterValue(Baxter.DONT_STOP_DAC, 0)
        Using tiles As New BaxterUtilitiesUC, f = tiles.ToolForm(0)
            f.Show()
            Button(f, "btnCheck").PerformClick()
            Dim row = RowOf(DirectCast(Find(f, "lvwChecker"), ListView), "dont_stop_dac")
            Assert.NotNull(row)
            Assert.Equal("0", row.SubItems(3).Text)
            Assert.Equal("1", row.SubItems(4).Text)
            Button(f, "btnFixAll").PerformClick()
            Assert.Equal(1, GetRegisterValue(0, Baxter.DONT_STOP_DAC))
        End Using
    End Sub

    ' Checker tile, each mode: loop 1 PID_I has the range its note gives, 1Eh to 28h, as loop 2
    ' has: 20h passes and 29h is listed.
    <Theory>
    <InlineData("radIntelVR12")>
    <InlineData("radIntelVR125")>
    <InlineData("radMpolVDDVTT")>
    <InlineData("radMPOLVDDVPP")>
    <InlineData("radPVIDGPU")>
    <InlineData("radPMBusTelecom")>
    Public Sub CheckerTakesLoop1PidIFrom1EhTo28h(mode As String)
        UseDevice("IR3581")
        Using tiles As New BaxterUtilitiesUC, f = tiles.ToolForm(0)
            f.Show()
            DirectCast(Find(f, mode), RadioButton).Checked = True
            UpdateRegisterValue(Baxter.LOOP_1_KI, &H20)
            Button(f, "btnCheck").PerformClick()
            Assert.Null(RowOf(DirectCast(Find(f, "lvwChecker"), ListView), "loop_1_ki"))
            UpdateRegisterValue(Baxter.LOOP_1_KI, &H29)
            Button(f, "btnCheck").PerformClick()
            Assert.NotNull(RowOf(DirectCast(Find(f, "lvwChecker"), ListView), "loop_1_ki"))
        End Using
    End Sub

    ' Device Mode tile: MPOL with VR12.5 goes into the mode registers, and the mode the program
    ' reads back from them (UpdateDeviceMode/UpdateVRMode, as the register map does) is the same.
    <Fact>
    Public Sub DeviceModeWritesTheModeTheRegistersReadBackAs()
        UseDevice("IR3581")
        Using tiles As New BaxterDesignToolsUC, f = DirectCast(tiles.ToolForm(0), BaxterDeviceMode)
            f.Show()
            f.radMPOL.Checked = True
            f.radVR125.Checked = True
            f.btnApply.PerformClick()
        End Using
        Assert.Equal(1, GetRegisterValue(0, Baxter.APPLICATION_MODE))
        Assert.Equal(1, GetRegisterValue(0, Baxter.VR125_MODE_NVM))
        Device(0).DeviceMode = "" : Device(0).VRMode = ""
        UpdateDeviceMode(0)
        UpdateVRMode(0)
        Assert.Equal("MPOL", Device(0).DeviceMode)
        Assert.Equal("VR12.5", Device(0).VRMode)
    End Sub

    ' Loadline & NTC tile: the loadline codes and enables go into the registers, the NTC and current
    ' sense settings into the loop's model, from which the panel is filled again.
    <Fact>
    Public Sub LoadlineNtcWritesLoadlineAndKeepsTheNtcModel()
        UseDevice("IR3581")
        Using tiles As New BaxterDesignToolsUC, f = tiles.ToolForm(1)
            f.Show()
            Dim panels = f.Controls.OfType(Of BaxterLoadlineNtcUC)().ToList()
            panels(0).nudLoadline.Value = 20
            panels(0).chkDisableLoadline.Checked = False
            panels(1).chkDisableLoadline.Checked = True
            panels(0).nudBetaConst.Value = 3450
            Button(f, "btnApply").PerformClick()
        End Using
        Assert.Equal(20, GetRegisterValue(0, Baxter.LOOP_1_LL_REG))
        Assert.Equal(1, GetRegisterValue(0, Baxter.LOOP_1_LL_EN))
        Assert.Equal(0, GetRegisterValue(0, Baxter.LOOP_2_LL_EN))
        Using panel As New BaxterLoadlineNtcUC(1)
            Assert.Equal(3450D, panel.nudBetaConst.Value)
            Assert.Equal(20D, panel.nudLoadline.Value)
        End Using
    End Sub

    ' Security tile: the four protection fields share one byte (read section bits 0-1, write
    ' section 2-3, read mode 4-5, write mode 6-7) and the password goes to the user and try
    ' password registers.
    <Fact>
    Public Sub SecurityPacksTheProtectionFieldsAndThePassword()
        UseDevice("IR3581")
        Using tiles As New BaxterUtilitiesUC, f = DirectCast(tiles.ToolForm(2), BaxterSecurity)
            f.Show()
            f.radReadConfiguration.Checked = True
            f.radReadPinOnly.Checked = True
            f.radWriteAllRegisters.Checked = True
            f.radWritePinPassword.Checked = True
            f.txtPasswordLSB.Text = "34"
            f.txtPasswordMSB.Text = "12"
            f.btnApply.PerformClick()
            Assert.Equal("9D", Device(0).Buffer(Baxter.WRITE_PROTECT_MODE.Address))
            Assert.Equal(1, GetRegisterValue(0, Baxter.READ_PROTECT_SECTION))
            Assert.Equal(1, GetRegisterValue(0, Baxter.READ_PROTECT_MODE))
            Assert.Equal(3, GetRegisterValue(0, Baxter.WRITE_PROTECT_SECTION))
            Assert.Equal(2, GetRegisterValue(0, Baxter.WRITE_PROTECT_MODE))
            Assert.Equal("34", Device(0).Buffer(Baxter.USR_TRY_PASSWORD_LSB.Address))
            Assert.Equal("12", Device(0).Buffer(Baxter.USR_PASSWORD_MSB.Address))
        End Using
    End Sub

    ' Ripple tile (rules in RippleRulesHold).
    <Fact>
    Public Sub RippleGivesTheVosSpecAndThePeakInductorCurrent()
        UseDevice("IR3581")
        Using tiles As New BaxterDesignToolsUC, f = tiles.ToolForm(3)
            RippleRulesHold(f)
        End Using
    End Sub

    ' Spread Spectrum tile of the device panel: turning it on without the dongle says so on the tile.
    <Fact>
    Public Sub SpreadSpectrumTileWithoutTheDongleSaysSo()
        UseDevice("IR3581")
        Using host = Hosted(New BaxterDeviceUC)
            Dim tiles = AllControls(host).OfType(Of BaxterUtilitiesUC)().First()
            Dim answered As Boolean = False
            Using poll As New Timer With {.Interval = 50}
                AddHandler poll.Tick, Sub(s, e)
                                          For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.GetType().Name.Contains("MessageBox")).ToList()
                                              AllControls(box).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Yes").PerformClick()
                                              answered = True
                                          Next
                                      End Sub
                poll.Start()
                Click(tiles.PicBox(BaxterUtilitiesUC.SpreadSpectrumTile))
            End Using
            Assert.True(answered)
            Assert.Equal("USB dongle not connected", tiles.IconSubheader(BaxterUtilitiesUC.SpreadSpectrumTile).Text)
        End Using
    End Sub

    ' Iscale & Igain: loop 1 with 2 A per OCP code, 0.025 mOhm per loadline code and its phase count.
    ' 4 phases, OCP 30 (60 A), LL 20 (0.5 mOhm): peak 120 -> Igain code 1; Iscale = 1.25 /
    ' (1023 * 0.5e-3 * 4) * 2048 = 1251 -> MSB 4, LSB 227.
    <Fact>
    Public Sub IscaleFollowsOcpLoadlineAndPhases()
        UseDevice("IR3581")
        UpdateRegisterValue(Baxter.LOOPS_CONFIGURATION, 0)
        UpdateRegisterValue(Baxter.LOOP_1_OCP_THR, 30)
        UpdateRegisterValue(Baxter.LOOP_1_LL_REG, 20)
        Using host = Hosted(New BaxterRegisterMapUC)
            Device(0).LoopNumber(0).NumberOfPhases = 4
            DirectCast(host.Controls(0), BaxterRegisterMapUC).btnIscale.PerformClick()
        End Using
        Assert.Equal(1, GetRegisterValue(0, Baxter.LOOP_1_I_GAIN))
        Assert.Equal(4, GetRegisterValue(0, Baxter.LOOP_1_ISCALE_MSB))
        Assert.Equal(227, GetRegisterValue(0, Baxter.LOOP_1_ISCALE_LSB))
    End Sub

    ' The tree joins an Iscale row's 5-bit MSB and 8-bit LSB into one 13-bit value both ways.
    <Fact>
    Public Sub TreeWritesA13BitIscaleIntoItsTwoRegisters()
        UseDevice("IR3581")
        Using host = Hosted(New BaxterRegisterMapUC)
            Dim map = DirectCast(host.Controls(0), BaxterRegisterMapUC)
            Dim node = FindNode(map.trvRegister.Nodes, Function(n) n.Text.ToLower.Contains("iscale") And n.Level = 1)
            map.trvRegister.SelectedNode = node
            Assert.Equal(8191D, map.nudTreeValue.Maximum)
            map.nudTreeValue.Value = &H1234
            map.btnTreeWrite.PerformClick()
            Assert.Equal(&H12, GetRegisterValue(0, Baxter.LOOP_1_ISCALE_MSB))
            Assert.Equal(&H34, GetRegisterValue(0, Baxter.LOOP_1_ISCALE_LSB))
        End Using
    End Sub

    ' Loop 2's rows are left out of the tree while the loops configuration has no loop 2, each field
    ' staying under its own group; writing a configuration with loop 2 brings them in.
    <Fact>
    Public Sub TreeShowsLoop2RowsOnlyWithLoop2()
        UseDevice("IR3580")
        Using host = Hosted(New BaxterRegisterMapUC)
            Dim map = DirectCast(host.Controls(0), BaxterRegisterMapUC)
            Assert.Null(FindNode(map.trvRegister.Nodes, Function(n) n.Text = "Loop 2 Kp"))
            Dim table = BaxterRegisterDesigner.BaxterDesignerReg
            For Each group As TreeNode In map.trvRegister.Nodes
                For Each field As TreeNode In group.Nodes
                    Dim row = Enumerable.Range(0, table.GetLength(0)).First(Function(r) table(r, 2) = field.Text)
                    Assert.Equal(table(row, 1), group.Text)
                Next
            Next
            map.txtRegisterAddress.Text = Hex(Baxter.LOOPS_CONFIGURATION.Address)
            map.txtRegisterData.Text = "08"
            map.btnWriteRegister.PerformClick()
            Assert.NotNull(FindNode(map.trvRegister.Nodes, Function(n) n.Text = "Loop 2 Kp"))
        End Using
    End Sub

    Private Shared Sub SelectField(tree As TreeView, name As String)
        tree.SelectedNode = FindNode(tree.Nodes, Function(n) n.Text = name And n.Level = 1)
    End Sub

End Class

' The device set-up the family tests share: a device is added as MainForm.AddDevice adds it (New
' DeviceClass(part, True) appended to Device), with the globals reset, in the program's offline mode;
' user controls are shown in a form.
Friend Module FamilyTestDevice

    Friend Sub UseDevice(partNumber As String)
        Xscale = 1 : Yscale = 1
        Device.Clear()
        DeviceStatus.Clear()
        Device.Add(New DeviceClass(partNumber, True))
        TotalDevice = 1
        SelectedDeviceIndex = 0 : SelectedLoopIndex = 0
        UsbOk = False : ForceI2cPMBusOk = False
        ' the program's offline mode: the tools change the device image and leave the dongle alone
        OnlineMode = False : AutoWrite = False
        TotalCheckerList = 0
    End Sub

    Friend Function Hosted(uc As Control) As Form
        Dim f As New Form With {.Width = 1200, .Height = 900}
        f.Controls.Add(uc)
        f.Show()
        Return f
    End Function

    Friend Function Find(parent As Control, name As String) As Control
        Return parent.Controls.Find(name, True).First()
    End Function

    Friend Function Button(parent As Control, name As String) As Button
        Return DirectCast(Find(parent, name), Button)
    End Function

    ' A ripple calculator's rules: the overshoot spec is load step x loadline + 50 mV (65 A x 0.8
    ' mOhm gives 102 mV), and the inductor's peak current is half its ripple above the per-phase load.
    Friend Sub RippleRulesHold(f As Form)
        f.Show()
        DirectCast(Find(f, "RPLnudLoadStep"), NumericUpDown).Value = 65
        DirectCast(Find(f, "RPLnudLoadLine"), NumericUpDown).Value = 0.8D
        Button(f, "btnCalculate").PerformClick()
        Assert.Equal("Vos Spec 102.0 mV", Find(f, "lbl1CapVosSpec").Text)
        Dim ripple = CDbl(Find(f, "lbl1CapIindRipple").Text.Replace(" A", ""))
        Dim load = DirectCast(Find(f, "RPLnudIoutMax"), NumericUpDown).Value / DirectCast(Find(f, "RPLnudNphase"), NumericUpDown).Value
        Assert.Equal(Format(ripple / 2 + load, "##0.0") & " A", Find(f, "lbl1CapIindPeak").Text)
    End Sub

    ' Raises a control's Click as a mouse click does (ListView has no PerformClick).
    Friend Sub Click(c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, New Object() {EventArgs.Empty})
    End Sub

    ' Opens a tool that shows as a dialog (open), runs job on it once it shows, then closes it. A
    ' message box shown meanwhile is closed and fails the test.
    Friend Sub OnDialog(Of T As Form)(open As Action, job As Action(Of T))
        Dim failure As Exception = Nothing
        Dim shown As Boolean = False
        Using poll As New Timer With {.Interval = 50}
            AddHandler poll.Tick, Sub(s, e)
                                      For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.GetType().Name.Contains("MessageBox")).ToList()
                                          If failure Is Nothing Then failure = New Exception("message box: " & String.Join(" ", box.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                                          box.Close()
                                      Next
                                      Dim f = Application.OpenForms.OfType(Of T)().LastOrDefault(Function(x) x.Visible AndAlso Not x.IsDisposed)
                                      If shown OrElse f Is Nothing Then Exit Sub
                                      shown = True
                                      Try
                                          job(f)
                                      Catch ex As Exception
                                          If failure Is Nothing Then failure = ex
                                      End Try
                                      f.Close()
                                  End Sub
            poll.Start()
            open()
        End Using
        Assert.True(shown, GetType(T).Name & " did not open")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    ' Answers the file dialog that open shows (Mono's own dialog form) with fileName; a message box
    ' shown after it is closed and fails the test.
    Friend Sub ChooseFile(open As Action, fileName As String)
        Dim answered As Boolean = False
        Dim message As String = Nothing
        Using poll As New Timer With {.Interval = 50}
            AddHandler poll.Tick, Sub(s, e)
                                      For Each dialog As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                          If Not dialog.Visible Then Continue For
                                          If dialog.GetType().Name.Contains("MessageBox") Then
                                              message = dialog.Text & ": " & String.Join(" ", AllControls(dialog).Select(Function(c) c.Text))
                                              dialog.Close()
                                              Exit For
                                          End If
                                          Dim name = AllControls(dialog).OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList)
                                          Dim ok = AllControls(dialog).OfType(Of Button)().FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Save" Or b.Text.Replace("&", "") = "Open")
                                          If name Is Nothing Or ok Is Nothing Then Continue For
                                          If answered Then dialog.Close() : Exit For ' the name was not taken
                                          answered = True
                                          name.Text = fileName
                                          ok.PerformClick()
                                          Exit For
                                      Next
                                  End Sub
            poll.Start()
            open()
        End Using
        Assert.True(answered, "no file dialog")
        Assert.Null(message)
    End Sub

    Friend Function AllControls(parent As Control) As IEnumerable(Of Control)
        Dim found As New List(Of Control)
        For Each c As Control In parent.Controls
            found.Add(c)
            found.AddRange(AllControls(c))
        Next
        Return found
    End Function

    Friend Function FindNode(nodes As TreeNodeCollection, match As Func(Of TreeNode, Boolean)) As TreeNode
        For Each n As TreeNode In nodes
            If match(n) Then Return n
            Dim found = FindNode(n.Nodes, match)
            If found IsNot Nothing Then Return found
        Next
        Return Nothing
    End Function

    Friend Function RowOf(list As ListView, registerName As String) As ListViewItem
        For Each item As ListViewItem In list.Items
            If item.SubItems(1).Text = registerName Then Return item
        Next
        Return Nothing
    End Function

End Module
