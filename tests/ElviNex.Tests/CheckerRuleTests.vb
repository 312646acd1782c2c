' Configuration checkers, one profile each that the family tests leave out: a register that breaks
' a rule of the chosen profile is listed with its value and the profile's expected value, Fix All
' writes that value into the image, and a new check no longer lists it.
Public Class CheckerRuleTests

    ' Evsanor (R0 silicon, Acadia registers): IMVP8_MODE must be 0 for VR13 and 1 for IMVP8.
    <Fact>
    Public Sub EvsanorWantsImvp8ModeOnlyInTheImvp8Profile()
        UseDevice("IR35221")
        UpdateWordRegisterValue(0, AcadiaRegisterList.Acadia.IMVP8_MODE, 0)
        Using f As New EvsanorChecker
            f.Show()
            f.btnCheck.PerformClick()
            Assert.Null(RowOf(f.lvwChecker, AcadiaRegisterList.Acadia.IMVP8_MODE.Name))
            Radio(f, "radIntelIMVP8")
            FlaggedAndFixed(f, AcadiaRegisterList.Acadia.IMVP8_MODE.Name, 0, 1, Function() GetWordRegisterValue(0, AcadiaRegisterList.Acadia.IMVP8_MODE))
        End Using
    End Sub

    ' Baxter VR12.5: ALERT_ON_0V must be 0.
    <Fact>
    Public Sub BaxterVr125WantsNoAlertOn0V()
        UseDevice("IR3581")
        UpdateRegisterValue(BaxterRegisterList.Baxter.ALERT_ON_0V, 1)
        Using tiles As New BaxterUtilitiesUC, f = tiles.ToolForm(0)
            f.Show()
            Radio(f, "radIntelVR125")
            FlaggedAndFixed(f, BaxterRegisterList.Baxter.ALERT_ON_0V.Name, 1, 0, Function() GetRegisterValue(0, BaxterRegisterList.Baxter.ALERT_ON_0V))
        End Using
    End Sub

    ' Katahdin VR12.5 server DDR: TRUNC_EN must be 1.
    <Fact>
    Public Sub KatahdinServerDdrWantsTruncationOn()
        UseDevice("IR3588")
        UpdateRegisterValue(KatahdinRegisterList.Katahdin.TRUNC_EN, 0)
        Using tiles As New KatahdinUtilitiesUC, f = tiles.ToolForm(0)
            f.Show()
            Radio(f, "radIntelVR125ServerDDR")
            FlaggedAndFixed(f, KatahdinRegisterList.Katahdin.TRUNC_EN.Name, 0, 1, Function() GetRegisterValue(0, KatahdinRegisterList.Katahdin.TRUNC_EN))
        End Using
    End Sub

    ' Salem VR13: SVI2_MODE must be 0 in Intel mode.
    <Fact>
    Public Sub SalemVr13WantsSvi2ModeOff()
        UseDevice("IR35201")
        UpdateRegisterValue(SalemRegisterList.Salem.SVI2_MODE, 1)
        Using tiles As New SalemUtilitiesUC, f = tiles.ToolForm(0)
            f.Show()
            Radio(f, "radVR13")
            FlaggedAndFixed(f, SalemRegisterList.Salem.SVI2_MODE.Name, 1, 0, Function() GetRegisterValue(0, SalemRegisterList.Salem.SVI2_MODE))
        End Using
    End Sub

    ' M2 MPOL VDD/VTT: loop 1 Vboot must be 191 (1.2 V).
    <Fact>
    Public Sub M2MpolWantsLoop1VbootOf1V2()
        UseDevice("IR3541")
        UpdateRegisterValue(M2RegisterList.M2.LOOP_1_VBOOT, 100)
        Using tiles As New M2UtilitiesUC, f = tiles.ToolForm(0)
            f.Show()
            Radio(f, "radMPOLVDDVTT")
            FlaggedAndFixed(f, M2RegisterList.M2.LOOP_1_VBOOT.Name, 100, 191, Function() GetRegisterValue(0, M2RegisterList.M2.LOOP_1_VBOOT))
        End Using
    End Sub

    ' Comanche AMD SVI2: OCP must be delayed (DELAY_OCP 1).
    <Fact>
    Public Sub ComancheAmdSvi2WantsDelayedOcp()
        UseDevice("IR3570A")
        UpdateRegisterValue(ComancheRegisterList.Comanche.DELAY_OCP, 0)
        Using tiles As New ComancheUtilitiesUC, f = tiles.ToolForm(0)
            f.Show()
            Radio(f, "radAmdSvi2")
            FlaggedAndFixed(f, ComancheRegisterList.Comanche.DELAY_OCP.Name, 0, 1, Function() GetRegisterValue(0, ComancheRegisterList.Comanche.DELAY_OCP))
        End Using
    End Sub

    ' Meldara IR3595 GPU PWM: loop 1 ATA slope threshold must be 2.
    <Fact>
    Public Sub MeldaraGpuPwmWantsSlopeThreshold2()
        UseDevice("IR3595")
        UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_FC_SLOPE_TH, 5)
        ' a board's loadlines (the I gain rules divide by them)
        UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_LL_REG, 10)
        UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_LL_REG, 10)
        Using tiles As New MeldaraUtilitiesUC, f = tiles.ToolForm(0)
            f.Show()
            Radio(f, "radIR3595GPUPWM")
            FlaggedAndFixed(f, MeldaraRegisterList.Meldara.LOOP_1_FC_SLOPE_TH.Name, 5, 2, Function() GetRegisterValue(0, MeldaraRegisterList.Meldara.LOOP_1_FC_SLOPE_TH))
        End Using
    End Sub

    Private Shared Sub Radio(f As Form, name As String)
        DirectCast(Find(f, name), RadioButton).Checked = True
    End Sub

    ' Check lists the register with its value and suggestion; Fix All writes the suggestion, and
    ' the next Check no longer lists it.
    Private Shared Sub FlaggedAndFixed(f As Form, name As String, value As Integer, expected As Integer, read As Func(Of Integer))
        Dim list = DirectCast(Find(f, "lvwChecker"), ListView)
        Button(f, "btnCheck").PerformClick()
        Dim row = RowOf(list, name)
        Assert.NotNull(row)
        Assert.Equal(CStr(value), row.SubItems(3).Text)
        Assert.Equal(CStr(expected), row.SubItems(4).Text)
        Button(f, "btnFixAll").PerformClick()
        Assert.Equal(expected, read())
        Button(f, "btnCheck").PerformClick()
        Assert.Null(RowOf(list, name))
    End Sub
End Class
