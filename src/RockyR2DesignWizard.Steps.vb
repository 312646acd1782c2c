Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class RockyR2DesignWizard
    Inherits System.Windows.Forms.Form

#Region "Steps"
    ''' <summary>
    ''' Vin ON, OFF, UV warn and OV fault for the Vin choices "12", "9", "5" and "5-12" (as in the
    ''' advanced Vout/Vin tool).
    ''' </summary>
    Private Shared ReadOnly vinLimits As Single(,) = {{10, 8, 9, 14}, {7, 5, 6, 14}, {4.25, 4, 4.125, 6}, {4.25, 4, 4.125, 14}}
    ''' <summary>
    ''' Nominal Vin of the same choices (the highest for "5-12").
    ''' </summary>
    Private Shared ReadOnly vinNominal As Single() = {12, 9, 5, 12}

    ''' <summary>
    ''' Index 0 to 3 are switchers A to D and index 4 is the LDO. A new array is built on each call,
    ''' so callers inside a loop rebuild it each time.
    ''' </summary>
    Private Function SwitcherChecks() As CheckBox()
        Return {chkSwitcherA, chkSwitcherB, chkSwitcherC, chkSwitcherD, chkSwitcherLDO}
    End Function

    ''' <summary>
    ''' UpdatePIValues looks up the codes that RecommendedPI returns in these two tables. Both
    ''' tables must therefore exist before the loop compensation step is shown or the gain sliders
    ''' change.
    ''' </summary>
    Private Sub BuildKpKiDictionary()
        kpDictionary = RockyR2LoopGainUC.BuildGainTable(-9)
        kidictionary = RockyR2LoopGainUC.BuildGainTable(-21)
    End Sub

    ''' <summary>
    ''' Fills every step of the wizard from the design image DeviceInDesign.Buffer.
    ''' </summary>
    Private Sub RestoreSettingsFromRegisters()
        ' Every control is set from the image, and none from earlier control values. The register
        ' words of loop i sit in the block at 1024*(i+1)+512, at twice the command number. For
        ' example, command 86 is read at offset 86*2, and VOUT_MODE (32) at offset 64, so loop 0
        ' reads it at 1600.
        Dim r As RockyR2RegisterList.RockyR2RegisterClass = RockyR2RegisterList.RockyR2
        txtDeviceName.Text = DeviceInDesign.DeviceText
        SetValue(nudI2cAddress, GetBufferValue(r.I2C_DEVICE_ADDR))
        SetValue(nudPMBusAddress, GetBufferValue(r.PMB_DEVICE_ADDR))
        chkEnAddrOffset.Checked = GetBufferValue(r.I2C_TAKE_ADDR_FROM_EXT) = 1
        chkEnExtDrSWA.Checked = GetBufferValue(r.SW_A_USE_INTERNAL_DRIVER) = 0
        chkCDCombined.Checked = GetBufferValue(r.COMBINE_OUTPUTS_C_D) = 1
        Dim fswWord As Integer = GetBufferValue(r.L0_CMD_FREQUENCY_SWITCH)
        ' A word of 2048 or more holds the value halved, counted from 2048. So 2348 gives
        ' (2348-2048)*2 = 600, while 400 stays 400.
        SetValue(nudFsw, If(fswWord >= 2048, (fswWord - 2048) * 2, fswWord))
        For i As Integer = 0 To 3
            ' The top bit of the operation byte means on. SaveStep writes &H80 or 0 here.
            SwitcherChecks()(i).Checked = GetBufferValue(regOperation(i)) >= &H80
            ' SaveStep stores the exponent as voutMode And &H1F. This line takes the five low bits
            ' back as a signed number, so 23 (10111) reads as -9 and 20 as -12.
            voutMode(i) = Bin2Int(Int2Bin(GetBufferValue(New stRegisterList("", 1024 * (i + 1) + 512 + 64, 8, 8)), 5), True)
            ' If the exponent is none of -8, -9 or -12, no exponent button ends up checked.
            radVoutModeNeg8(i).Checked = voutMode(i) = -8
            radVoutModeNeg9(i).Checked = voutMode(i) = -9
            radVoutModeNeg12(i).Checked = voutMode(i) = -12
            SetValue(nudVoutCommand(i), DecodeLinear16Value(i, 33))
            voutScaleLoop(i) = DecodeLinear11Value(i, 41)
            ' Only exactly 0.5 selects the 0.5 divider. Any other decoded value, including 1,
            ' checks the 1 button.
            radVoutScaleLoop0p5(i).Checked = voutScaleLoop(i) = 0.5
            radVoutScaleLoop1(i).Checked = voutScaleLoop(i) <> 0.5
            SetValue(nudMaxIout(i), DecodeLinear11Value(i, 74))
            Dim vinOn As Single = DecodeLinear11Value(i, 53)
            Dim vinOvFault As Single = DecodeLinear11Value(i, 85)
            ' The Vin choice is inferred from VIN_ON, and the "5" and "5-12" rows differ only in
            ' their OV fault limit. Example: VIN_ON 4.25 with OV fault 14 fails both VIN_ON tests,
            ' passes OV > 6 and picks index 3. With OV fault 6 it picks index 2.
            cboVin(i).SelectedIndex = If(vinOn > 8, 0, If(vinOn > 5, 1, If(vinOvFault > 6, 3, 2)))
            Dim vinResponse As Integer = GetBufferValue(New stRegisterList("", 1024 * (i + 1) + 512 + 86 * 2, 8, 8))
            ' A response code that is not in the dictionary falls back to the first entry instead
            ' of throwing.
            cboVinOVFaultResponse(i).SelectedIndex = If(dicVinOVFaultResponse.ContainsKey(vinResponse), dicVinOVFaultResponse(vinResponse), 0)
            SetValue(nudTonDelay(i), DecodeLinear11Value(i, 96))
            SetValue(nudTonRise(i), DecodeLinear11Value(i, 97))
            SetValue(nudToffDelay(i), DecodeLinear11Value(i, 100))
            SetValue(nudToffFall(i), DecodeLinear11Value(i, 101))
            SetValue(nudOTFaultLimit(i), DecodeLinear11Value(i, 79))
            SetValue(nudOTWarnLimit(i), DecodeLinear11Value(i, 81))
            Dim otResponse As Integer = GetBufferValue(New stRegisterList("", 1024 * (i + 1) + 512 + 80 * 2, 8, 8))
            cboOTFaultResponse(i).SelectedIndex = If(dicOTFaultResponse.ContainsKey(otResponse), dicOTFaultResponse(otResponse), 0)
            ' Inductor and capacitor values are not in the register image. They are kept only on
            ' the LoopNumber objects.
            SetValue(nudInductor(i), DeviceInDesign.LoopNumber(i).nudInductor)
            SetValue(nudCapacitor(i), DeviceInDesign.LoopNumber(i).nudCapacitor)
            ' The raw Kp/Ki codes are shown as integers. UpdatePIValues replaces them whenever the
            ' loop compensation step is shown.
            txtKp(i).Text = GetBufferValue(regKp(i)).ToString
            txtKi(i).Text = GetBufferValue(regKi(i)).ToString
        Next
        ' The LDO is handled outside the loop, because the loop covers only indices 0 to 3.
        chkSwitcherLDO.Checked = GetBufferValue(r.LDO_CMD_OPERATION) >= &H80
        chkTrackingMode.Checked = GetBufferValue(r.LDO_TRACK_CONFIG) = 1
        ' The LDO target is read as a raw 16-bit word scaled by 2^-9, so a word of 1536 gives 3.0
        ' V.
        SetValue(nudLDOTargetVout, CSng(GetBufferValue(New stRegisterList("", 1024 * 5 + 512 + 66, 0, 16)) * 2 ^ -9))
        SetValue(nudLDOTonDelay, DecodeLinear11Value(LOOPINDEX_LDO, 96))
        ' The external switcher A fields share loop 0's inductor with nudInductor(0).
        SetValue(nudSWAExtInductor, DeviceInDesign.LoopNumber(0).nudInductor)
        SetValue(nudSWAExtDCR, DeviceInDesign.LoopNumber(0).nudDCR)
        SetValue(nudAddrOffset, DeviceInDesign.UserInputAddrOffset)
        ' These run last, so they see every control already restored.
        UpdateActualAddress()
        UpdateSettingLists()
    End Sub

    ''' <summary>
    ''' Writes the settings of wizard step tabIndex into the design image.
    ''' </summary>
    Private Sub SaveStep(ByVal tabIndex As Integer)
        ' Only the controls of the given step reach the image. Steps never passed with Next keep
        ' their image values. btnNext calls this before it advances.
        Dim r As RockyR2RegisterList.RockyR2RegisterClass = RockyR2RegisterList.RockyR2
        Select Case tabIndex
            Case TABINDEX_SYSTEMSETTINGS
                DeviceInDesign.DeviceText = txtDeviceName.Text
                UpdateBufferValue(r.I2C_DEVICE_ADDR, CInt(nudI2cAddress.Value))
                UpdateBufferValue(r.PMB_DEVICE_ADDR, CInt(nudPMBusAddress.Value))
                UpdateBufferValue(r.I2C_TAKE_ADDR_FROM_EXT, If(chkEnAddrOffset.Checked, 1, 0))
                DeviceInDesign.UserInputAddrOffset = CByte(nudAddrOffset.Value)
                UpdateBufferValue(r.SW_A_USE_INTERNAL_DRIVER, If(chkEnExtDrSWA.Checked, 0, 1))
                UpdateBufferValue(r.COMBINE_OUTPUTS_C_D, If(chkCDCombined.Checked, 1, 0))
                DeviceInDesign.InternalDriver = Not chkEnExtDrSWA.Checked
                DeviceInDesign.CombinedCD = chkCDCombined.Checked
                For i As Integer = 0 To 3
                    ' FREQUENCY_SWITCH is written for every loop. With the half option set, only
                    ' switcher A gets half, so 800 writes 400 for A and 800 for B to D.
                    EncodeLinear11Value(i, 51, If(i = 0 And chkUseHalfSWCFsw.Checked, CSng(nudFsw.Value / 2), CSng(nudFsw.Value)))
                    ' The register always holds exactly &H80 or 0, which is the value
                    ' RestoreSettingsFromRegisters tests with >= &H80.
                    UpdateBufferValue(regOperation(i), If(SwitcherChecks()(i).Checked, &H80, 0))
                Next
                UpdateBufferValue(r.LDO_CMD_OPERATION, If(chkSwitcherLDO.Checked, &H80, 0))
            Case TABINDEX_VINSETTINGS
                For i As Integer = 0 To 3
                    ' SelectedIndex -1 (nothing chosen) clamps to row 0, the "12" row. Choice 2
                    ' ("5") writes 4.25, 4, 4.125 and 6, and stores nominal 5.
                    Dim k As Integer = Math.Max(cboVin(i).SelectedIndex, 0)
                    EncodeLinear11Value(i, 53, vinLimits(k, 0))
                    EncodeLinear11Value(i, 54, vinLimits(k, 1))
                    EncodeLinear11Value(i, 88, vinLimits(k, 2))
                    EncodeLinear11Value(i, 85, vinLimits(k, 3))
                    EncodeLinear11Value(i, 86, Math.Max(cboVinOVFaultResponse(i).SelectedIndex, 0))
                    DeviceInDesign.LoopNumber(i).nudVin = vinNominal(k)
                Next
            Case TABINDEX_EXTSWA
                DeviceInDesign.LoopNumber(0).nudInductor = CSng(nudSWAExtInductor.Value)
                DeviceInDesign.LoopNumber(0).nudDCR = CSng(nudSWAExtDCR.Value)
                ' nudIout changes only when an item is selected. Otherwise the earlier value
                ' stays.
                If cboEXTSWAMaxIout.SelectedItem IsNot Nothing Then DeviceInDesign.LoopNumber(0).nudIout = CSng(cboEXTSWAMaxIout.SelectedItem)
            Case TABINDEX_OUTPUTSETTINGS
                For i As Integer = 0 To 3
                    ' When neither -9 nor -12 is checked, the exponent falls back to -8.
                    voutMode(i) = If(radVoutModeNeg9(i).Checked, -9, If(radVoutModeNeg12(i).Checked, -12, -8))
                    ' Only the five low bits of the signed exponent are stored. For example, -12
                    ' And &H1F = 20.
                    UpdateBufferValue(New stRegisterList("", 1024 * (i + 1) + 512 + 64, 8, 8), voutMode(i) And &H1F)
                    ' The mantissa is Vout divided by 2^exponent, then rounded. For example, 1.2 V
                    ' with -9 gives 1.2*512 = 614.4, which is stored as 614. Math.Round rounds
                    ' exact halves to even.
                    UpdateBufferValue(New stRegisterList("", 1024 * (i + 1) + 512 + 66, 0, 16), CInt(Math.Round(nudVoutCommand(i).Value / 2 ^ voutMode(i))))
                    EncodeLinear11Value(i, 41)
                    ' With the external driver on switcher A and an item chosen, the combo value
                    ' replaces nudMaxIout(0). The same value goes to both the register and
                    ' nudIout.
                    Dim maxIout As Single = If(i = 0 And chkEnExtDrSWA.Checked And cboEXTSWAMaxIout.SelectedItem IsNot Nothing, CSng(cboEXTSWAMaxIout.SelectedItem), CSng(nudMaxIout(i).Value))
                    EncodeLinear11Value(i, 74, maxIout)
                    DeviceInDesign.LoopNumber(i).nudVout = CSng(nudVoutCommand(i).Value)
                    DeviceInDesign.LoopNumber(i).nudIout = maxIout
                Next
                UpdateBufferValue(r.LDO_TRACK_CONFIG, If(chkTrackingMode.Checked, 1, 0))
                ' The LDO target is written with the Linear16 encoder at command 33.
                ' RestoreSettingsFromRegisters reads this same word raw, scaled by 2^-9.
                EncodeLinear16Value(LOOPINDEX_LDO, 33, CSng(nudLDOTargetVout.Value))
            Case TABINDEX_OUTSEQUENCING
                For i As Integer = 0 To 3
                    EncodeLinear11Value(i, 96, CSng(nudTonDelay(i).Value))
                    EncodeLinear11Value(i, 97, CSng(nudTonRise(i).Value))
                    EncodeLinear11Value(i, 100, CSng(nudToffDelay(i).Value))
                    EncodeLinear11Value(i, 101, CSng(nudToffFall(i).Value))
                Next
                ' The LDO has only a turn-on delay. UpdateOutputSequencingPlot matches this by
                ' drawing it with zero rise and no turn-off.
                EncodeLinear11Value(LOOPINDEX_LDO, 96, CSng(nudLDOTonDelay.Value))
            Case TABINDEX_OTPROTECTION
                For i As Integer = 0 To 3
                    EncodeLinear11Value(i, 79, CSng(nudOTFaultLimit(i).Value))
                    EncodeLinear11Value(i, 81, CSng(nudOTWarnLimit(i).Value))
                    EncodeLinear11Value(i, 80, Math.Max(cboOTFaultResponse(i).SelectedIndex, 0))
                Next
            Case TABINDEX_LOOPCOMPENSATION
                For i As Integer = 0 To 3
                    DeviceInDesign.LoopNumber(i).nudInductor = CSng(nudInductor(i).Value)
                    DeviceInDesign.LoopNumber(i).nudCapacitor = CSng(nudCapacitor(i).Value)
                    ' Val reads the leading numeric part of the text, so "12abc" gives 12 and text
                    ' with no number gives 0. CInt then rounds the result.
                    UpdateBufferValue(regKp(i), CInt(Val(txtKp(i).Text)))
                    UpdateBufferValue(regKi(i), CInt(Val(txtKi(i).Text)))
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Nothing happens on the final step. Saving before ShowStep matters there, because
    ''' CheckExponent inspects the image and must see the loop compensation values.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        Dim index As Integer = tabDesignWizard.SelectedIndex
        If index > TABINDEX_LOOPCOMPENSATION Then Exit Sub
        SaveStep(index)
        index += 1
        ' The external switcher A step is skipped when the external driver is off.
        If index = TABINDEX_EXTSWA And Not chkEnExtDrSWA.Checked Then index += 1
        ShowStep(index)
    End Sub

    ''' <summary>
    ''' Going back does not call SaveStep. The skip rule mirrors btnNext, and the result is clamped
    ''' at the first step.
    ''' </summary>
    Private Sub btnPrevious_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrevious.Click
        Dim index As Integer = tabDesignWizard.SelectedIndex - 1
        If index = TABINDEX_EXTSWA And Not chkEnExtDrSWA.Checked Then index -= 1
        ShowStep(Math.Max(index, TABINDEX_SYSTEMSETTINGS))
    End Sub

    ''' <summary>
    ''' The step content is prepared first, and only then is the tab switched. The button visibility
    ''' follows the new index.
    ''' </summary>
    Private Sub ShowStep(ByVal index As Integer)
        Select Case index
            Case TABINDEX_OUTSEQUENCING
                For i As Integer = 0 To 3
                    ' The sequencing fields copy the output step's Vout, so the plot uses current
                    ' values even before SaveStep runs.
                    SetValue(nudOSVout(i), CSng(nudVoutCommand(i).Value))
                Next
                SetValue(nudLDOOSVout, CSng(nudLDOTargetVout.Value))
                UpdateOutputSequencingPlot()
            Case TABINDEX_LOOPCOMPENSATION
                ' Recomputing here overwrites any Kp/Ki codes restored from the image.
                UpdatePIValues(Nothing, EventArgs.Empty)
            Case TABINDEX_LOOPCOMPENSATION + 1
                ' The design can be saved once every Linear11 exponent of the image is right.
                btnSaveToFile.Visible = CheckExponent()
        End Select
        UpdateSettingLists()
        tabDesignWizard.SelectedIndex = index
        btnPrevious.Visible = index > TABINDEX_SYSTEMSETTINGS
        btnNext.Visible = index < TABINDEX_LOOPCOMPENSATION + 1
    End Sub

    ''' <summary>
    ''' SaveDesign runs only on OK and catches its own errors. The dialog is disposed after either
    ''' choice.
    ''' </summary>
    Private Sub btnSaveToFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSaveToFile.Click
        Dim saveDesignFile As New SaveFileDialog
        saveDesignFile.DefaultExt = "pcd"
        saveDesignFile.Filter = "PowIRCenter Design Files (*.pcd)|*.pcd|All files (*.*)|*.*"
        saveDesignFile.OverwritePrompt = True
        saveDesignFile.Title = "Save File"
        If saveDesignFile.ShowDialog = DialogResult.OK Then SaveDesign(saveDesignFile.FileName)
        saveDesignFile.Dispose()
    End Sub
#End Region

#Region "Views"
    ''' <summary>
    ''' Shows the chosen Vin limits and output settings in the step's list views.
    ''' </summary>
    Private Sub UpdateSettingLists()
        ' The loop below indexes entries 0 to 3, so it returns early while fewer exist.
        If cboVin.Count < 4 Then Exit Sub
        For i As Integer = 0 To 3
            ' The Vin rows come from vinLimits for the current combo choice, not from the image,
            ' so they change before SaveStep writes anything.
            Dim k As Integer = Math.Max(cboVin(i).SelectedIndex, 0)
            lvwVinSettings(i).Items.Clear()
            Dim names() As String = {"VIN_ON", "VIN_OFF", "VIN_UV_WARN_LIMIT", "VIN_OV_FAULT_LIMIT"}
            For n As Integer = 0 To 3
                ' Name n pairs with column n of vinLimits, the same order that SaveStep uses for
                ' commands 53, 54, 88 and 85.
                lvwVinSettings(i).Items.Add(names(n)).SubItems.Add(vinLimits(k, n).ToString & " V")
            Next
            lvwOutputSettings(i).Items.Clear()
            lvwOutputSettings(i).Items.Add("VOUT_COMMAND").SubItems.Add(nudVoutCommand(i).Value.ToString & " V")
            lvwOutputSettings(i).Items.Add("VOUT_SCALE_LOOP").SubItems.Add(If(radVoutScaleLoop0p5(i).Checked, "0.5", "1"))
            lvwOutputSettings(i).Items.Add("IOUT_OC_WARN_LIMIT").SubItems.Add(nudMaxIout(i).Value.ToString & " A")
        Next
        lvwLDOOutputSettings.Items.Clear()
        lvwLDOOutputSettings.Items.Add("VOUT_COMMAND").SubItems.Add(If(chkTrackingMode.Checked, "Tracking", nudLDOTargetVout.Value.ToString & " V"))
        lvwLDOVinSettings.Items.Clear()
        lvwLDOVinSettings.Items.Add("LDO Vin").SubItems.Add(nudLDOVin.Value.ToString & " V")
    End Sub

    ''' <summary>
    ''' Draws the turn-on and turn-off waveform of each shown output (delay, then ramp to its Vout).
    ''' </summary>
    Private Sub UpdateOutputSequencingPlot()
        ' Five entries are needed: four switchers and the LDO.
        If nudTonDelay.Count < 5 Then Exit Sub
        Dim names() As String = {"Switcher A", "Switcher B", "Switcher C", "Switcher D", "LDO"}
        chtOSTon.Series.Clear()
        chtOSToff.Series.Clear()
        ' The two extents are fields that are rebuilt from zero on every redraw, from the shown
        ' series only.
        tonXMax = 0
        toffXMax = 0
        For i As Integer = 0 To 4
            If Not chkShow(i).Checked Then Continue For
            ' Index 4 is the LDO. It has zero rise, so it steps to its Vout at the delay, and it
            ' gets no turn-off series.
            Dim vout As Double = If(i < 4, nudOSVout(i).Value, nudLDOOSVout.Value)
            Dim tonDelay As Double = nudTonDelay(i).Value
            Dim tonRise As Double = If(i < 4, nudTonRise(i).Value, 0)
            Dim sOn As Series = chtOSTon.Series.Add(names(i))
            sOn.ChartType = SeriesChartType.Line
            ' The output stays at 0 V until the delay, then ramps straight to Vout. For example,
            ' delay 2, rise 3 and 1.2 V give the points (0,0), (2,0) and (5,1.2).
            sOn.Points.AddXY(0, 0) : sOn.Points.AddXY(tonDelay, 0) : sOn.Points.AddXY(tonDelay + tonRise, vout)
            tonXMax = CSng(Math.Max(tonXMax, tonDelay + tonRise))
            If i < 4 Then
                Dim sOff As Series = chtOSToff.Series.Add(names(i))
                sOff.ChartType = SeriesChartType.Line
                sOff.Points.AddXY(0, vout) : sOff.Points.AddXY(nudToffDelay(i).Value, vout) : sOff.Points.AddXY(nudToffDelay(i).Value + nudToffFall(i).Value, 0)
                toffXMax = Math.Max(toffXMax, nudToffDelay(i).Value + nudToffFall(i).Value)
            End If
            lblLoopOS(i).Text = names(i) & ": " & tonDelay.ToString & " + " & tonRise.ToString & " ms"
        Next
        ' Each curve is held flat out to 1.2 times the widest extent plus 0.1, so all series end
        ' together. An extent of 5 ends at 6.1.
        For Each s As Series In chtOSTon.Series
            s.Points.AddXY(tonXMax * 1.2 + 0.1, s.Points(s.Points.Count - 1).YValues(0))
        Next
        For Each s As Series In chtOSToff.Series
            s.Points.AddXY(toffXMax * 1.2 + 0.1, 0)
        Next
    End Sub

    ''' <summary>
    ''' Recommended kp/ki of each switcher for its L and C (type-2 compensation: crossover at a third
    ''' of the LC resonance, at most a tenth of fsw), with the Bode plot of the loop at no load.
    ''' </summary>
    Private Sub UpdatePIValues(ByVal sender As Object, ByVal e As EventArgs)
        If nudInductor.Count < 4 Then Exit Sub
        ' The field is scaled by 1000, and a non-positive frequency stops here, before fc could
        ' become zero.
        Dim fsw As Double = nudFsw.Value * 1000
        If fsw <= 0 Then Exit Sub
        For i As Integer = 0 To 3
            Dim vin As Double = vinNominal(Math.Max(cboVin(i).SelectedIndex, 0))
            Dim scale As Double = If(radVoutScaleLoop0p5(i).Checked, 0.5, 1)
            ' Both fields are scaled by 1e-6 before use.
            Dim L As Double = nudInductor(i).Value * 0.000001
            Dim C As Double = nudCapacitor(i).Value * 0.000001
            txtLCVin(i).Text = vin.ToString
            txtLCVout(i).Text = nudVoutCommand(i).Value.ToString
            ' A loop with non-positive L or C keeps its previous Kp/Ki text, but its Vin and Vout
            ' boxes are still refreshed.
            If L <= 0 Or C <= 0 Then Continue For
            Dim kpCode, kiCode As Integer
            ' Example: L 1 µH and C 100 µF give an LC resonance of 1/(2π·1e-5) ≈ 15915 Hz, and a
            ' third of that is about 5305 Hz. At 800 kHz, fsw/10 is 80 kHz, so fc is 5305 Hz.
            Dim fc As Double = Math.Min(1 / (2 * Math.PI * Math.Sqrt(L * C)) / 3, fsw / 10)
            RockyR2LoopGainUC.RecommendedPI(vin, scale, L, C, 0.002, 0.01, fsw, fc, kpDictionary, kidictionary, kpCode, kiCode)
            txtKp(i).Text = kpCode.ToString
            txtKi(i).Text = kiCode.ToString
            Dim phaseMargin As Single
            ' The codes from RecommendedPI index the tables built by BuildKpKiDictionary. The call
            ' fills sweepFreq, loopMagDB and PhaseDeg for the plot below.
            RockyR2LoopGainUC.LoopGain(vin, scale, L, C, 0.002, 0.01, fsw, kpDictionary(kpCode), kidictionary(kiCode), sweepFreq, loopMagDB, PhaseDeg, phaseMargin)
            ' Series 0 holds magnitude and series 1 holds phase. Both are cleared so that redraws
            ' do not add to old points.
            chtLoopGain(i).Series(0).Points.Clear()
            chtLoopGain(i).Series(1).Points.Clear()
            For n As Integer = 0 To sweepFreq.Length - 1
                chtLoopGain(i).Series(0).Points.AddXY(sweepFreq(n), loopMagDB(n))
                chtLoopGain(i).Series(1).Points.AddXY(sweepFreq(n), PhaseDeg(n))
            Next
        Next
    End Sub

    Private Sub SetSystemPicture()
        If designWizardDiagram IsNot Nothing AndAlso picDeviceMode.BackgroundImage IsNot Nothing Then
            designWizardDiagram.UpdatePicture(CType(picDeviceMode.BackgroundImage, Bitmap))
        End If
    End Sub
#End Region

#Region "Control events"
    ''' <summary>
    ''' The lists follow the combo at once. The image gets the limits only when SaveStep runs for
    ''' the Vin step.
    ''' </summary>
    Private Sub cboVin_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSWAVin.SelectedIndexChanged, cboSWBVin.SelectedIndexChanged, cboSWCVin.SelectedIndexChanged, cboSWDVin.SelectedIndexChanged
        UpdateSettingLists()
    End Sub

    Private Sub cboEXTSWAMaxIout_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboEXTSWAMaxIout.SelectedIndexChanged
        lblSWAExtMaxIoutMsg.Visible = chkEnExtDrSWA.Checked
    End Sub

    Private Sub cboSWAExtCsen_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboSWAExtCsen.SelectedIndexChanged
        lblSWAExtCsenUnit.Visible = True
    End Sub

    ''' <summary>
    ''' Address offsets 0 to 2 are not usable between -40°C and 0°C: unless that limit is accepted the
    ''' address offset is disabled.
    ''' </summary>
    Private Sub chkAcceptTempRange_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAcceptTempRange.CheckedChanged
        ' Clearing the acceptance both disables and unchecks the offset, so the offset can never
        ' stay enabled without it.
        chkEnAddrOffset.Enabled = chkAcceptTempRange.Checked
        If Not chkAcceptTempRange.Checked Then chkEnAddrOffset.Checked = False
    End Sub

    ''' <summary>
    ''' CombinedCD is updated immediately, but the COMBINE_OUTPUTS_C_D register is written only by
    ''' SaveStep. Every control on D's output tab except the warning label follows the check.
    ''' </summary>
    Private Sub chkCDCombined_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkCDCombined.CheckedChanged
        DeviceInDesign.CombinedCD = chkCDCombined.Checked
        lblSWDCDCombinedWarning.Visible = chkCDCombined.Checked
        For Each c As Control In TabSWDOutput.Controls
            If c IsNot lblSWDCDCombinedWarning Then c.Enabled = Not chkCDCombined.Checked
        Next
        SetSystemPicture()
    End Sub

    Private Sub chkEnExtDrSWA_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkEnExtDrSWA.CheckedChanged
        ' As with CombinedCD, the flag changes now and the register waits for SaveStep.
        DeviceInDesign.InternalDriver = Not chkEnExtDrSWA.Checked
        nudSWAMaxIout.Enabled = Not chkEnExtDrSWA.Checked
        lblSWAExtMaxIoutMsg.Visible = chkEnExtDrSWA.Checked
        lblEXTAOTProtectionWarning.Visible = chkEnExtDrSWA.Checked
        SetSystemPicture()
    End Sub

    Private Sub chkEnableInternal5VLDO_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkEnableInternal5VLDO.CheckedChanged
        SetSystemPicture()
    End Sub

    Private Sub chkShowAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkShowAll.CheckedChanged
        ' Every per-output box follows the master box, and then the plot is redrawn once.
        For Each chk As CheckBox In chkShow
            chk.Checked = chkShowAll.Checked
        Next
        UpdateOutputSequencingPlot()
    End Sub

    Private Sub chkTrackingMode_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkTrackingMode.CheckedChanged
        nudLDOTargetVout.Enabled = Not chkTrackingMode.Checked
        lblLDOTrackingMode.Visible = chkTrackingMode.Checked
        picLDOVoutDivider.Visible = chkTrackingMode.Checked
        UpdateSettingLists()
    End Sub

    Private Sub nudFsw_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudFsw.ValueChanged
        ' The gains depend on fsw, so they are recomputed only while the loop compensation step is
        ' visible.
        lblLoop1Fsw.Text = "KHz"
        If tabDesignWizard.SelectedIndex = TABINDEX_LOOPCOMPENSATION Then UpdatePIValues(sender, e)
    End Sub

    Private Sub nudAddress_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudI2cAddress.ValueChanged, nudPMBusAddress.ValueChanged
        UpdateActualAddress()
    End Sub

    Private Sub nudLDOTargetVout_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudLDOTargetVout.ValueChanged
        UpdateSettingLists()
    End Sub

    ''' <summary>
    ''' These write loop 0 at once, the same values that SaveStep stores for the external switcher A
    ''' step.
    ''' </summary>
    Private Sub nudSWAExt_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudSWAExtDCR.ValueChanged, nudSWAExtInductor.ValueChanged
        DeviceInDesign.LoopNumber(0).nudInductor = CSng(nudSWAExtInductor.Value)
        DeviceInDesign.LoopNumber(0).nudDCR = CSng(nudSWAExtDCR.Value)
    End Sub

    Private Sub Output_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudSWAMaxIout.ValueChanged, nudSWBMaxIout.ValueChanged, nudSWCMaxIout.ValueChanged, nudSWDMaxIout.ValueChanged,
        nudSWAVoutCommand.ValueChanged, nudSWBVoutCommand.ValueChanged, nudSWCVoutCommand.ValueChanged, nudSWDVoutCommand.ValueChanged
        UpdateSettingLists()
    End Sub

    Private Sub radDCR_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radDCR.CheckedChanged
        nudSWAExtDCR.Enabled = radDCR.Checked
        lblSWAExtDCRUnit.Enabled = radDCR.Checked
    End Sub

    Private Sub radScaleLoop_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radSWAScaleLoop0p5.CheckedChanged, radSWAScaleLoop1.CheckedChanged,
        radSWBScaleLoop0p5.CheckedChanged, radSWBScaleLoop1.CheckedChanged, radSWCScaleLoop0p5.CheckedChanged, radSWCScaleLoop1.CheckedChanged,
        radSWDScaleLoop0p5.CheckedChanged, radSWDScaleLoop1.CheckedChanged
        ' Every loop is recomputed, not only the sender's. Both buttons of a pair raise this event
        ' when the choice changes.
        For i As Integer = 0 To radVoutScaleLoop0p5.Count - 1
            voutScaleLoop(i) = If(radVoutScaleLoop0p5(i).Checked, 0.5, 1)
            picVoutDivider(i).Visible = radVoutScaleLoop0p5(i).Checked
        Next
        UpdateSettingLists()
    End Sub
#End Region

End Class
