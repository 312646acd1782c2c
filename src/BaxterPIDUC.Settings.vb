Imports System.Math

Partial Public Class BaxterPIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Index of this panel's loop in Device.LoopNumber: loop number 1 is index 0.
    ''' </summary>
    Private Function LoopIndex() As Integer
        Return If(_loopNumber = 1, 0, 1)
    End Function

    ''' <summary>
    ''' PID registers of loop index loopIndex, in the order Kp, Ki, Kd, Kpole1, Kpole2.
    ''' </summary>
    Protected Overridable Function PidRegisters(ByVal loopIndex As Integer) As stRegisterList()
        If loopIndex = 0 Then
            Return {Baxter.LOOP_1_KP, Baxter.LOOP_1_KI, Baxter.LOOP_1_KD, Baxter.LOOP_1_KPOLE1, Baxter.LOOP_1_KPOLE2}
        End If
        Return {Baxter.LOOP_2_KP, Baxter.LOOP_2_KI, Baxter.LOOP_2_KD, Baxter.LOOP_2_KPOLE1, Baxter.LOOP_2_KPOLE2}
    End Function

    ''' <summary>
    ''' Loadline registers of loop index loopIndex, in the order LL_REG, LL_EN.
    ''' </summary>
    Protected Overridable Function LoadlineRegisters(ByVal loopIndex As Integer) As stRegisterList()
        If loopIndex = 0 Then Return {Baxter.LOOP_1_LL_REG, Baxter.LOOP_1_LL_EN}
        Return {Baxter.LOOP_2_LL_REG, Baxter.LOOP_2_LL_EN}
    End Function

    ''' <summary>
    ''' Switching frequency (Hz) of loop index loopIndex from its SW_PERIOD register.
    ''' </summary>
    Protected Overridable Function LoopSwitchingFrequency(ByVal loopIndex As Integer) As Single
        If loopIndex = 0 Then Return SwitchingFrequency(GetRegisterValue(SelectedDeviceIndex, Baxter.LOOP_1_SW_PERIOD))
        Return SwitchingFrequency(GetRegisterValue(SelectedDeviceIndex, Baxter.LOOP_2_SW_PERIOD))
    End Function

    ''' <summary>
    ''' Fills the panel from the device: PID codes, loadline and Fsw from the registers, the load
    ''' model (capacitor banks, PCB, Vin/Vout, MOSFETs, pole/zero) from the loop's stored settings.
    ''' Loop 1 loadline is 0.025 mOhm per code, loop 2 0.05 mOhm.
    ''' </summary>
    Private Sub RestoreSettings()
        Dim pid() As stRegisterList = PidRegisters(LoopIndex())
        Dim ll() As stRegisterList = LoadlineRegisters(LoopIndex())
        Try
            With Device(SelectedDeviceIndex).LoopNumber(LoopIndex())
                loadline = GetRegisterValue(SelectedDeviceIndex, ll(0)) * If(_loopNumber = 1, 0.000025, 0.00005)
                loadlineEn = (GetRegisterValue(SelectedDeviceIndex, ll(1)) = 1)
                SetValue(nudKp, GetRegisterValue(SelectedDeviceIndex, pid(0)))
                SetValue(nudKi, GetRegisterValue(SelectedDeviceIndex, pid(1)))
                SetValue(nudKd, GetRegisterValue(SelectedDeviceIndex, pid(2)))
                SetValue(nudKpole1, GetRegisterValue(SelectedDeviceIndex, pid(3)))
                SetValue(nudKpole2, GetRegisterValue(SelectedDeviceIndex, pid(4)))
                Fsw = LoopSwitchingFrequency(LoopIndex())
                numberOfPhases = .NumberOfPhases

                lblFsw.Text = "Fsw : " & Format(Fsw * 0.001, "#000") & " KHz"
                lblNumberOfPhases.Text = "No. of Phases : " & numberOfPhases.ToString & "Φ"
                lblInductor.Text = "L : " & .nudInductor.ToString() & " nH"
                lblDCR.Text = "DCR : " & .nudDCR.ToString() & " mΩ"
                AvpBW = .AVPBW
                lblAvpBW.Text = "AVP BW : " & Format(AvpBW, "#00") & " KHz"
                If loadlineEn Then
                    lblLoadline.Text = "Loadline : " & (loadline * 1000).ToString & " mΩ"
                Else
                    lblLoadline.Text = "Loadline : Disable"
                End If

                SetValue(nudPoleZeroGain, .nudPoleZeroGain)
                SetValue(nudPole1, .nudPole1)
                SetValue(nudPole2, .nudPole2)
                SetValue(nudZero1, .nudZero1)
                SetValue(nudZero2, .nudZero2)
                chkTuningOn.Checked = .chkPIDTuningOn

                SetValue(nudBank1Cap, .nudBank1Cap)
                SetValue(nudBank1ESR, .nudBank1ESR)
                SetValue(nudBank1ESL, .nudBank1ESL)
                SetValue(nudBank1Quantity, .nudBank1Quantity)
                SetValue(nudBank2Cap, .nudBank2Cap)
                SetValue(nudBank2ESR, .nudBank2ESR)
                SetValue(nudBank2ESL, .nudBank2ESL)
                SetValue(nudBank2Quantity, .nudBank2Quantity)
                SetValue(nudBank3Cap, .nudBank3Cap)
                SetValue(nudBank3ESR, .nudBank3ESR)
                SetValue(nudBank3ESL, .nudBank3ESL)
                SetValue(nudBank3Quantity, .nudBank3Quantity)
                SetValue(nudBank4Cap, .nudBank4Cap)
                SetValue(nudBank4ESR, .nudBank4ESR)
                SetValue(nudBank4ESL, .nudBank4ESL)
                SetValue(nudBank4Quantity, .nudBank4Quantity)
                SetValue(nudLpcb, .nudLpcb)
                SetValue(nudRpcb, .nudRpcb)
                SetValue(nudVin, .nudVin)
                SetValue(nudVout, .nudVout)

                cboHsMosfet.SelectedIndex = .cboHsMosfet
                lblHsMosfet.Text = If(.cboHsMosfet < mosfetCount, "HS MOSFET", "PowIRstage")
                cboLsMosfet.SelectedIndex = .cboLsMosfet
                lblLsMosfet.Text = If(.cboLsMosfet < mosfetCount, "LS MOSFET", "PowIRstage")

                L = .nudInductor * 0.000000001
                DCR = .nudDCR * 0.001
            End With
        Catch ex As Exception
            ' A stored MOSFET index outside the lists leaves the first entries selected.
            If cboHsMosfet.SelectedIndex < 0 Then cboHsMosfet.SelectedIndex = 0
            If cboLsMosfet.SelectedIndex < 0 Then cboLsMosfet.SelectedIndex = 0
        End Try
        ShowPidGains()
    End Sub

    ''' <summary>
    ''' Code shift per number of phases (index 1 to 8) of the single-phase Kp, Kd and Kpole codes.
    ''' </summary>
    Private Shared ReadOnly KpPhaseShift() As Integer = {0, 0, 2, 3, 4, 5, 5, 6, 6}
    Private Shared ReadOnly KdPhaseShift() As Integer = {0, 0, 4, 6, 8, 9, 10, 11, 12}
    Private Shared ReadOnly KpolePhaseShift() As Integer = {0, 0, 2, 3, 4, 5, 5, 6, 6}

    ''' <summary>
    ''' The code the loop's phases act with: Kp and Kd codes drop (not below 0), Kpole codes rise,
    ''' by the shift for the phase count; other phase counts leave the code as it is.
    ''' </summary>
    Private Shared Function PhaseScaled(ByVal shift() As Integer, ByVal direction As Integer, ByVal code As Integer, ByVal phases As Integer) As Integer
        If phases >= 1 And phases <= 8 Then code += direction * shift(phases)
        Return If(code < 0, 0, code)
    End Function

    ''' <summary>
    ''' Decodes the five PID codes into Kp, ki, Kd (exponent in the top four bits, mantissa in the
    ''' low two, scaled for the number of phases) and the two low-pass corners lpf1, lpf2 (Hz), and
    ''' shows them.
    ''' </summary>
    Private Sub ShowPidGains()
        Dim code As Integer
        code = PhaseScaled(KpPhaseShift, -1, nudKp.Value, numberOfPhases)
        Kp = (4 + (code Mod 4)) * 2 ^ ((code \ 4) - 12)
        lblKp.Text = Format(20 * Log10(Kp), "##0.0") & " dB"
        code = nudKi.Value
        ki = (4 + (code Mod 4)) * 2 ^ ((code \ 4) - 22)
        lblKi.Text = Format(20 * Log10(ki), "##0.0") & " dB"
        code = PhaseScaled(KdPhaseShift, -1, nudKd.Value, numberOfPhases)
        Kd = (4 + (code Mod 4)) * 2 ^ ((code \ 4) - 9)
        lblKd.Text = Format(20 * Log10(Kd), "##0.0") & " dB"
        lpf1 = KpoleCorner(nudKpole1.Value, 24000000)
        lblKpole1.Text = Format(lpf1 / 1000, "###0.0") & " KHz"
        lpf2 = KpoleCorner(nudKpole2.Value, 12000000)
        lblKpole2.Text = Format(lpf2 / 1000, "###0.0") & " KHz"
    End Sub

    Private Function KpoleCorner(ByVal kpoleCode As Integer, ByVal sampleRate As Single) As Single
        Dim code As Integer = PhaseScaled(KpolePhaseShift, 1, kpoleCode, numberOfPhases)
        Dim ni As Single = (4 + (code Mod 4)) * 2 ^ ((code \ 4) - 8)
        Return ni * sampleRate / (PI * (4 - 4 * ni - ni ^ 2) ^ 0.5)
    End Function

    ''' <summary>
    ''' Recalculates the Bode and Zout curves and shows crossover, phase and gain margins ("---" or
    ''' "N/A" when not found).
    ''' </summary>
    Private Sub RefreshBodePlot()
        bodeCrossoverFreq = -1
        bodePhaseMargin = -1
        bodeGainMargin = -1
        CalculateBodePhaseGain()
        picBodePlot.Invalidate()
        picZoutPlot.Invalidate()
        txtCrossOverFreq.Text = If(bodeCrossoverFreq = -1, "---", Format(Abs(bodeCrossoverFreq / 1000), "##0.0"))
        txtPhaseMargin.Text = If(bodePhaseMargin = -1, "N/A", Format(bodePhaseMargin, "##0.0"))
        txtGainMargin.Text = If(bodeGainMargin = -1, "N/A", Format(bodeGainMargin, "##0.0"))
    End Sub

    ''' <summary>
    ''' A PID code changed: show the new gains and, with tuning on, put the code in the device image
    ''' and write its register to the chip when the link is up; then redraw the Bode plot.
    ''' </summary>
    Private Sub nudPid_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudKp.ValueChanged, nudKi.ValueChanged, nudKd.ValueChanged, nudKpole1.ValueChanged, nudKpole2.ValueChanged
        If Not formLoaded Or btnBodePlot.BackColor = Color.Orange Then Exit Sub
        btnBodePlot.BackColor = Color.Orange
        ShowPidGains()
        If chkTuningOn.Checked Then
            Dim register As stRegisterList = PidRegisters(LoopIndex())(Array.IndexOf(New Object() {nudKp, nudKi, nudKd, nudKpole1, nudKpole2}, sender))
            UpdateRegisterValue(register, CType(sender, NumericUpDown).Value)
            If Device(SelectedDeviceIndex).i2cOK = 2 Then i2cWriteRegister(register.Address)
        End If
        RefreshBodePlot()
        btnBodePlot.BackColor = Color.White
    End Sub

    ' Sync button to reload all settings to the form
    Private Sub btnSyncReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyncReg.Click
        RestoreSettings()
        RefreshBodePlot()
    End Sub

    Private Sub btnBodePlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBodePlot.Click
        ShowPidGains()
        RefreshBodePlot()
    End Sub

    Private Sub tbcPID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbcPID.Click
        Select Case tbcPID.SelectedTab.Name
            Case "tabBodePlot", "tabZoutPlot"
                RefreshBodePlot()
        End Select
    End Sub

    ''' <summary>
    ''' PID to pole/zero: the controller Kp + ki·cs2/s + Kd·s/cs2 (cs2 = 24e6) has the gain Kp (dB)
    ''' and zeros at the roots of (Kd/cs2)·s² + Kp·s + ki·cs2 (shown by magnitude in kHz); the poles
    ''' are the two low-pass corners (kHz).
    ''' </summary>
    Private Sub btnPid2PoleZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPid2PoleZero.Click
        ShowPidGains()
        Const cs2 As Double = 24000000
        Dim a As Double = Kd / cs2
        Dim sum As Double = -Kp / a
        Dim product As Double = ki * cs2 / a
        Dim disc As Double = sum * sum - 4 * product
        Dim z1, z2 As Double
        If disc >= 0 Then
            z1 = Abs((sum + Sqrt(disc)) / 2)
            z2 = Abs((sum - Sqrt(disc)) / 2)
        Else
            z1 = Sqrt(product)
            z2 = z1
        End If
        SetValue(nudPoleZeroGain, 20 * Log10(Kp))
        SetValue(nudZero1, Min(z1, z2) / (2 * PI * 1000))
        SetValue(nudZero2, Max(z1, z2) / (2 * PI * 1000))
        SetValue(nudPole1, lpf1 / 1000)
        SetValue(nudPole2, lpf2 / 1000)
    End Sub

    ''' <summary>
    ''' Pole/zero to PID: Kp from the gain, Kd and ki from the two zeros (Kd = Kp·cs2/(w1 + w2),
    ''' ki = Kd·w1·w2/cs2²), and for each the code whose decoded value is nearest; the Kpole codes
    ''' are those whose corners are nearest the poles.
    ''' </summary>
    Private Sub btnPoleZero2Pid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPoleZero2Pid.Click
        Const cs2 As Double = 24000000
        Dim w1 As Double = 2 * PI * nudZero1.Value * 1000
        Dim w2 As Double = 2 * PI * nudZero2.Value * 1000
        Dim kpTarget As Double = 10 ^ (nudPoleZeroGain.Value / 20)
        Dim kdTarget As Double = kpTarget * cs2 / (w1 + w2)
        Dim kiTarget As Double = kdTarget * w1 * w2 / (cs2 * cs2)
        Dim best(4) As Integer
        Dim bestCost(4) As Double
        For i As Integer = 0 To 4
            bestCost(i) = Double.MaxValue
        Next
        For code As Integer = 0 To 63
            Dim c As Integer = PhaseScaled(KpPhaseShift, -1, code, numberOfPhases)
            Dim cost() As Double = {Abs(Log10((4 + (c Mod 4)) * 2 ^ ((c \ 4) - 12) / kpTarget)), Abs(Log10((4 + (code Mod 4)) * 2 ^ ((code \ 4) - 22) / kiTarget)), 0, Double.MaxValue, Double.MaxValue}
            c = PhaseScaled(KdPhaseShift, -1, code, numberOfPhases)
            cost(2) = Abs(Log10((4 + (c Mod 4)) * 2 ^ ((c \ 4) - 9) / kdTarget))
            If code <= 15 Then
                cost(3) = Abs(KpoleCorner(code, 24000000) - nudPole1.Value * 1000)
                cost(4) = Abs(KpoleCorner(code, 12000000) - nudPole2.Value * 1000)
            End If
            For i As Integer = 0 To 4
                If cost(i) < bestCost(i) Then
                    bestCost(i) = cost(i)
                    best(i) = code
                End If
            Next
        Next
        SetValue(nudKp, best(0))
        SetValue(nudKi, best(1))
        SetValue(nudKd, best(2))
        SetValue(nudKpole1, best(3))
        SetValue(nudKpole2, best(4))
        ShowPidGains()
        RefreshBodePlot()
    End Sub

End Class
