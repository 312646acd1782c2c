''' <summary>
''' Lets the user edit four regulator loops, each on its own tab through a RockyR2LoopGainUC, then
''' turns the entered values into register words and stores the design inputs in the selected
''' device's per-loop model. Load builds the four controls, lists them in loop order and restores
''' their settings; only then is formLoaded set, which lets tab changes refresh a loop. Apply and OK
''' run SaveSettings before UpdateRegister, so the register values are set before the device write.
''' List position, tab index and the position in each register array all stand for the same loop,
''' from 0 to 3.
''' </summary>
Public Class RockyR2LoopGain

    Private LoopGainSWA As RockyR2LoopGainUC
    Private LoopGainSWB As RockyR2LoopGainUC
    Private LoopGainSWC As RockyR2LoopGainUC
    Private LoopGainSWD As RockyR2LoopGainUC
    ''' <summary>
    ''' Filled in Load in loop order, so index n holds the control for loop n and matches entry n of
    ''' each register array below.
    ''' </summary>
    Private listRockyR2LoopGainUC As List(Of RockyR2LoopGainUC) = New List(Of RockyR2LoopGainUC)

    ''' <summary>
    ''' Each array lists one register for loops L0 to L3; SaveSettings picks entries by the loop
    ''' counter, so the order must stay L0, L1, L2, L3.
    ''' </summary>
    Private voutCommandRegList As stRegisterList() = {RockyR2RegisterList.RockyR2.L0_CMD_VOUT_COMMAND, RockyR2RegisterList.RockyR2.L1_CMD_VOUT_COMMAND, RockyR2RegisterList.RockyR2.L2_CMD_VOUT_COMMAND, RockyR2RegisterList.RockyR2.L3_CMD_VOUT_COMMAND}
    Private freqSwitchRegList As stRegisterList() = {RockyR2RegisterList.RockyR2.L0_CMD_FREQUENCY_SWITCH, RockyR2RegisterList.RockyR2.L1_CMD_FREQUENCY_SWITCH, RockyR2RegisterList.RockyR2.L2_CMD_FREQUENCY_SWITCH, RockyR2RegisterList.RockyR2.L3_CMD_FREQUENCY_SWITCH}
    Private voutScaleLoopRegList As stRegisterList() = {RockyR2RegisterList.RockyR2.L0_CMD_VOUT_SCALE_LOOP, RockyR2RegisterList.RockyR2.L1_CMD_VOUT_SCALE_LOOP, RockyR2RegisterList.RockyR2.L2_CMD_VOUT_SCALE_LOOP, RockyR2RegisterList.RockyR2.L3_CMD_VOUT_SCALE_LOOP}
    Private voutModeRegList As stRegisterList() = {RockyR2RegisterList.RockyR2.L0_CMD_VOUT_MODE, RockyR2RegisterList.RockyR2.L1_CMD_VOUT_MODE, RockyR2RegisterList.RockyR2.L2_CMD_VOUT_MODE, RockyR2RegisterList.RockyR2.L3_CMD_VOUT_MODE}
    Private kpRegList As stRegisterList() = {RockyR2RegisterList.RockyR2.L0_KP, RockyR2RegisterList.RockyR2.L1_KP, RockyR2RegisterList.RockyR2.L2_KP, RockyR2RegisterList.RockyR2.L3_KP}
    Private kiRegList As stRegisterList() = {RockyR2RegisterList.RockyR2.L0_KI, RockyR2RegisterList.RockyR2.L1_KI, RockyR2RegisterList.RockyR2.L2_KI, RockyR2RegisterList.RockyR2.L3_KI}

    ''' <summary>
    ''' Set only at the end of Load; until then tab changes are ignored because the control list may
    ''' still be empty.
    ''' </summary>
    Private formLoaded As Boolean = False
    ''' <summary>
    ''' Works through loops 0 to 3 and sets each loop's output voltage, switching frequency, scale
    ''' and Kp/Ki register words through UpdateWordRegisterValue, then copies the controls' design
    ''' fields into Device(SelectedDeviceIndex). The empty Catch swallows any exception, so a
    ''' failure partway leaves earlier loops updated and the rest unchanged.
    ''' </summary>
    Private Sub SaveSettings()
        Try
            For loopIndex As Integer = 0 To 3
                ' The exponent comes from the loop's VOUT_MODE register, converted to a 5-bit
                ' binary form and back.
                Dim exponentValue As Integer = Bin2Int(Int2Bin(GetWordRegisterValue(SelectedDeviceIndex, voutModeRegList(loopIndex)), 5), True)
                ' Scales volts by that exponent; for example, an exponent of -9 and 1.0 V gives
                ' 1.0 / 2^-9 = 512. CInt rounds to the nearest integer.
                Dim voutCMDValue As Integer = CInt(CDbl(listRockyR2LoopGainUC(loopIndex).nudVout.Value) / (2 ^ exponentValue))
                UpdateWordRegisterValue(SelectedDeviceIndex, voutCommandRegList(loopIndex), voutCMDValue)

                Dim btemp As Byte
                Dim ctemp As Byte
                Dim fsw As Integer = CInt(listRockyR2LoopGainUC(loopIndex).nudFsw.Value)
                'Frequency Switch
                If (fsw > 1023) Then
                    ' Above 1023 the value is stored halved, with 8 added to the high byte; for
                    ' example 1500 gives high 10, low 238 and a word of 2798. This form holds
                    ' while fsw stays below 4096, and odd values lose their lowest bit.
                    btemp = CByte(8 + fsw \ 512)
                    ctemp = CByte((fsw \ 2) Mod 256)
                Else
                    ' At or below 1023 the value is split as it is; 800 gives high 3 and low 32,
                    ' so the word is 800.
                    btemp = CByte(fsw \ 256)
                    ctemp = CByte(fsw Mod 256)
                End If
                ' Puts the high and low bytes back together into one 16-bit word.
                UpdateWordRegisterValue(SelectedDeviceIndex, freqSwitchRegList(loopIndex), btemp * 256 + ctemp)

                ' The selected scale item is counted in steps of 0.125, so 0.5 becomes 4.
                Dim voutScaleFactor As Single = CSng(listRockyR2LoopGainUC(loopIndex).cboVoutScaleFactor.SelectedItem)
                Dim voutScaleLoopValue As Integer = CInt(voutScaleFactor / 0.125)
                ' The count is added to the constant &HE800; with a count of 4 the word is &HE804.
                UpdateWordRegisterValue(SelectedDeviceIndex, voutScaleLoopRegList(loopIndex), &HE800 + voutScaleLoopValue)

                Dim kpValue As Integer = 0
                Dim kiValue As Integer = 0
                ' The same checkbox picks between the recommended and user gains for both Kp and
                ' Ki.
                If listRockyR2LoopGainUC(loopIndex).chkUseRecommendedValues.Checked Then
                    kpValue = CInt(listRockyR2LoopGainUC(loopIndex).nudRecKp.Value)
                Else
                    kpValue = CInt(listRockyR2LoopGainUC(loopIndex).nudUserKp.Value)
                End If
                UpdateWordRegisterValue(SelectedDeviceIndex, kpRegList(loopIndex), kpValue)
                If listRockyR2LoopGainUC(loopIndex).chkUseRecommendedValues.Checked Then
                    kiValue = CInt(listRockyR2LoopGainUC(loopIndex).nudRecKi.Value)
                Else
                    kiValue = CInt(listRockyR2LoopGainUC(loopIndex).nudUserKi.Value)
                End If
                UpdateWordRegisterValue(SelectedDeviceIndex, kiRegList(loopIndex), kiValue)
                'Save Loop Gain form
                For Each lgUC As RockyR2LoopGainUC In listRockyR2LoopGainUC
                    ' Capacitance, quantities, tolerance and rates are rounded with CInt; ESL,
                    ' ESR, voltages, currents and the other fields are kept as Single.
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudBank1Cap = CInt(lgUC.nudCout1.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudBank1Quantity = CInt(lgUC.nudType1Quantity.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudBank1ESL = CSng(lgUC.nudESL1.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudBank1ESR = CSng(lgUC.nudESR1.Value)

                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudBank2Cap = CInt(lgUC.nudCout2.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudBank2Quantity = CInt(lgUC.nudType2Quantity.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudBank2ESL = CSng(lgUC.nudESL2.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudBank2ESR = CSng(lgUC.nudESR2.Value)

                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudBank3Cap = CInt(lgUC.nudCout3.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudBank3Quantity = CInt(lgUC.nudType3Quantity.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudBank3ESL = CSng(lgUC.nudESL3.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudBank3ESR = CSng(lgUC.nudESR3.Value)

                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudVin = CSng(lgUC.nudVin.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudVout = CSng(lgUC.nudVout.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudIout = CSng(lgUC.nudIout.Value)

                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudLMB1 = CInt(lgUC.nudLMB1.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudRMB1 = CSng(lgUC.nudRMB1.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudLMB2 = CInt(lgUC.nudLMB2.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudRMB2 = CSng(lgUC.nudRMB2.Value)

                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudDCR = CSng(lgUC.nudDCR.Value)

                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudInductor = CSng(lgUC.nudInductor.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudCapacitor = CSng(lgUC.nudCapacitor.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudTolerance = CInt(lgUC.nudTolerance.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudVinRipplePP = CInt(lgUC.nudVinRipplePP.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudVoutRipplePPRate = CInt(lgUC.nudVoutRipplePPRate.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudMaxVoutTranUnderOvershootRate = CInt(lgUC.nudMaxVoutTranUnderOvershootRate.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudInductorRippleCurrentPercent = CInt(lgUC.nudInductorRippleCurrentPercent.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudSaturationCurrent = CSng(lgUC.nudSaturationCurrent.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudInductanceAtLSAT = CSng(lgUC.nudInductanceAtLSAT.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudILoadStepAmp = CSng(lgUC.nudILoadStepAmp.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).nudCrossoverFreq = CInt(lgUC.nudCrossoverFreq.Value)
                    Device(SelectedDeviceIndex).LoopNumber(lgUC.loopIndex).chkUseRecommendedValues = lgUC.chkUseRecommendedValues.Checked
                Next
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' The tab at index n gets a control built with loop number n, placed at (6,6). Settings are
    ''' restored only after all four controls exist and the list is filled, and formLoaded is set
    ''' last.
    ''' </summary>
    Private Sub RockyR2LoopGain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoopGainSWA = New RockyR2LoopGainUC(0)
        Me.tabSwitchers.TabPages(0).Controls.Add(LoopGainSWA)
        LoopGainSWA.Visible = True
        LoopGainSWA.Location = New Point(6, 6)

        LoopGainSWB = New RockyR2LoopGainUC(1)
        Me.tabSwitchers.TabPages(1).Controls.Add(LoopGainSWB)
        LoopGainSWB.Visible = True
        LoopGainSWB.Location = New Point(6, 6)

        LoopGainSWC = New RockyR2LoopGainUC(2)
        Me.tabSwitchers.TabPages(2).Controls.Add(LoopGainSWC)
        LoopGainSWC.Visible = True
        LoopGainSWC.Location = New Point(6, 6)

        LoopGainSWD = New RockyR2LoopGainUC(3)
        Me.tabSwitchers.TabPages(3).Controls.Add(LoopGainSWD)
        LoopGainSWD.Visible = True
        LoopGainSWD.Location = New Point(6, 6)

        listRockyR2LoopGainUC.Add(LoopGainSWA)
        listRockyR2LoopGainUC.Add(LoopGainSWB)
        listRockyR2LoopGainUC.Add(LoopGainSWC)
        listRockyR2LoopGainUC.Add(LoopGainSWD)

        ' Each control loads its saved settings for its own loop.
        For i As Integer = 0 To 3
            listRockyR2LoopGainUC(i).RestoreSettings()
        Next
        formLoaded = True
    End Sub
    ''' <summary>
    ''' Does nothing unless the device's i2cOK is nonzero. An orange background on this form's
    ''' message strip marks a write in progress, so a call made during a write is skipped. The
    ''' outcome is shown on MainForm's strip: 0 shows "Ready", -1 points to the USB link, and any
    ''' other code points to power or the I2C connection.
    ''' </summary>
    Private Sub UpdateRegister()
        Dim err As Integer
        If (Device(SelectedDeviceIndex).i2cOK <> 0) Then
            If tssMessage.BackColor <> Color.Orange Then
                tssMessage.BackColor = Color.Orange

                err = Global.ElviNex.UsbCommandModule.i2cWriteRockyDevice()
                If err = 0 Then
                    MainForm.tssMessage.Text = "Ready"
                    MainForm.tssMessage.ForeColor = Color.Black
                Else
                    If err = -1 Then
                        MainForm.tssMessage.Text = "Check USB cable connections"
                        MainForm.tssMessage.ForeColor = Color.Red
                    Else
                        MainForm.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                        MainForm.tssMessage.ForeColor = Color.Red
                    End If
                End If

                ' Clears the busy colour so the next Apply or OK can write again.
                Me.tssMessage.BackColor = Color.White
            End If
        End If
    End Sub
    ''' <summary>
    ''' Save runs first so the register values are current before the device write.
    ''' </summary>
    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click
        SaveSettings()
        UpdateRegister()
    End Sub

    ''' <summary>
    ''' Same order as Apply, and the form closes once the write is done.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        SaveSettings()
        UpdateRegister()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without running SaveSettings, so no register word or Device field is changed by this
    ''' form.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The tab index selects the control directly, because tab n holds list entry n; the newly
    ''' shown loop is refreshed and its values recalculated.
    ''' </summary>
    Private Sub tabSwitchers_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles tabSwitchers.SelectedIndexChanged
        If formLoaded Then
            listRockyR2LoopGainUC(tabSwitchers.SelectedIndex).RefreshData()
            listRockyR2LoopGainUC(tabSwitchers.SelectedIndex).CalculateValuesNoLoad()
        End If
    End Sub
End Class
