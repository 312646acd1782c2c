' Handles the compensator gain and pole controls of the user control. Each numeric control change
' decodes a packed code into a physical coefficient and shows it. It then stores the raw code in
' the per-loop register cache, optionally writes that register over I2C, and recomputes the Bode
' plot and its margins. Kd and pole codes are shifted by per-phase offsets chosen by
' numberOfPhases before decoding, while Ki codes are decoded as they stand. Two buttons convert in
' each direction: one picks, for each PID code, the value whose decoded coefficient is nearest to
' targets derived from the pole-zero entries, and the other decodes the current PID codes back
' into gain, zeros and poles. _loopNumber 1 selects the L0_ registers and any other value selects
' L1_.
Partial Public Class EvsanorPIDUC
    Inherits System.Windows.Forms.UserControl

#Region " Member Variables "
#End Region

#Region " Event Procedures "

    Private Sub nudKi_ValueChanged(sender As Object, e As EventArgs) Handles nudKi.ValueChanged
        ' formLoaded keeps the handler idle during setup. An orange btnBodePlot marks an update in
        ' progress, so a change arriving while it is orange is ignored instead of starting a
        ' second pass.
        If formLoaded And btnBodePlot.BackColor <> Color.Orange Then
            btnBodePlot.BackColor = Color.Orange

            ' CalculateKi has to run before the label because it refreshes the shared ki field
            ' that the label reads.
            CalculateKi()
            ' With manBits 9 and expBits 1, ki = 5 * 2^-12 ≈ 0.00122, which shows as "-58.3 dB".
            lblKi.Text = Format(20 * Math.Log10(ki), "##0.0") & " dB"

            If _loopNumber = 1 Then
                ' The raw control code is cached, not the decoded coefficient.
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_KI, nudKi.Value)
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_KI, nudKi.Value)
            End If

            ' The hardware write happens only when live tuning is on and the device's i2cOK is 2;
            ' otherwise only the cached register value changes.
            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    If _loopNumber = 1 Then
                        i2cWriteRegister(AcadiaR1.L0_KI.Address)
                    Else
                        i2cWriteRegister(AcadiaR1.L1_KI.Address)
                    End If
                End If
            End If

            ' -1 is the "not found" sentinel. Resetting it first means any result
            ' CalculateBodePhaseGain does not set shows as "---" or "N/A" instead of a stale
            ' value.
            bodeCrossoverFreq = -1.0
            bodePhaseMargin = -1.0
            bodeGainMargin = -1.0
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1.0 Then
                txtCrossOverFreq.Text = "---"
            Else
                ' Crossover is shown in kHz and the margins with their sign.
                txtCrossOverFreq.Text = Format(Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1.0 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1.0 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If

            ' Clearing the busy colour lets the next value change through the guard above.
            btnBodePlot.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Splits the 6-bit Ki code into a 4-bit manBits field and a 2-bit expBits field and sets ki =
    ''' (4 + expBits) * 2^(manBits - 21). The code is not shifted by phase count.
    ''' </summary>
    Private Sub CalculateKi()
        Dim nudKiValue, manBits, expBits As Integer

        nudKiValue = nudKi.Value

        Dim a As String = Int2Bin(nudKiValue, 6)
        manBits = Bin2Int(a.Substring(0, 4), False)
        expBits = Bin2Int(a.Substring(4, 2), False)
        ' For example, manBits 0 and expBits 0 give the smallest value, 4 * 2^-21; manBits 15 and
        ' expBits 3 give the largest, 7 * 2^-6.
        ki = (4 + expBits) * 2 ^ (manBits - 21)
    End Sub

    ''' <summary>
    ''' Follows the same sequence as the Ki handler, for the KD register and the shared Kd field.
    ''' </summary>
    Private Sub nudKd_ValueChanged(sender As Object, e As EventArgs) Handles nudKd.ValueChanged
        If formLoaded And btnBodePlot.BackColor <> Color.Orange Then
            btnBodePlot.BackColor = Color.Orange

            CalculateKd()
            ' With manBits 10 and expBits 0, Kd = 4 and the label shows "12.0 dB".
            lblKd.Text = Format(20 * Math.Log10(Kd), "##0.0") & " dB"

            If _loopNumber = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_KD, nudKd.Value)
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_KD, nudKd.Value)
            End If

            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    If _loopNumber = 1 Then
                        i2cWriteRegister(AcadiaR1.L0_KD.Address)
                    Else
                        i2cWriteRegister(AcadiaR1.L1_KD.Address)
                    End If
                End If
            End If

            bodeCrossoverFreq = -1.0
            bodePhaseMargin = -1.0
            bodeGainMargin = -1.0
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1.0 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1.0 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1.0 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If

            btnBodePlot.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Decodes the Kd code after ModifyKd has removed the per-phase offset, using Kd = (4 +
    ''' expBits) * 2^(manBits - 10).
    ''' </summary>
    Private Sub CalculateKd()
        Dim nudKdValue, manBits, expBits As Integer

        ' With 4 phases a control value of 20 becomes 12 here; values below the offset clamp to 0.
        nudKdValue = ModifyKd(nudKd.Value, numberOfPhases)

        Dim a As String = Int2Bin(nudKdValue, 6)
        manBits = Bin2Int(a.Substring(0, 4), False)
        expBits = Bin2Int(a.Substring(4, 2), False)
        Kd = (4 + expBits) * 2 ^ (manBits - 10)
    End Sub

    ''' <summary>
    ''' Unlike the Ki and Kd handlers, this one has no orange-button guard and does not change
    ''' btnBodePlot, so every change after load is processed.
    ''' </summary>
    Private Sub nudKpole1_ValueChanged(sender As Object, e As EventArgs) Handles nudKpole1.ValueChanged
        If formLoaded Then
            CalculateKpole1()
            ' lpf1 is held in Hz and shown in kHz.
            lblKpole1.Text = Format(lpf1 / 1000, "###0.0") & " KHz"

            If _loopNumber = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_KPOLE1, nudKpole1.Value)
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_KPOLE1, nudKpole1.Value)
            End If


            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    If _loopNumber = 1 Then
                        i2cWriteRegister(AcadiaR1.L0_KPOLE1.Address)
                    Else
                        i2cWriteRegister(AcadiaR1.L1_KPOLE1.Address)
                    End If
                End If
            End If

            bodeCrossoverFreq = -1.0
            bodePhaseMargin = -1.0
            bodeGainMargin = -1.0
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1.0 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1.0 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1.0 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Turns the pole code into the filter coefficient q and then into the shared corner frequency
    ''' lpf1 in Hz. The code is first raised by ModifyKpoles.
    ''' </summary>
    Private Sub CalculateKpole1()
        Dim nudKpoleValue, manBits, expBits As Integer

        nudKpoleValue = ModifyKpoles(nudKpole1.Value, numberOfPhases)

        Dim a As String = Int2Bin(nudKpoleValue, 4)
        ' Splits the code by arithmetic instead of the binary string: code 6 gives manBits 1 and
        ' expBits 2.
        manBits = Math.Floor(nudKpoleValue / 4)
        expBits = nudKpoleValue Mod 4
        Dim q As Single = (4 + expBits) * 2 ^ (manBits - 9)
        ' Code 4 gives q = 4 * 2^-8 = 1/64, so lpf1 = 750000 / (π * √3.9373) ≈ 120.3 kHz. The root
        ' is real only while q stays below about 0.828, where 4 − 4q − q² reaches zero.
        lpf1 = (q * 48000000) / (Math.PI * (4 - (4 * q) - q ^ 2) ^ 0.5)
    End Sub

    ''' <summary>
    ''' Same flow as the Kpole1 handler, for pole 2 and the KPOLE2 register.
    ''' </summary>
    Private Sub nudKpole2_ValueChanged(sender As Object, e As EventArgs) Handles nudKpole2.ValueChanged
        If formLoaded Then
            CalculateKpole2()
            lblKpole2.Text = Format(lpf2 / 1000, "###0.0") & " KHz"

            If _loopNumber = 1 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_KPOLE2, nudKpole2.Value)
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_KPOLE2, nudKpole2.Value)
            End If

            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    ' The tuning checkbox text turns orange whenever a KPOLE2 write is sent.
                    chkTuningOn.ForeColor = Color.Orange
                    If _loopNumber = 1 Then
                        i2cWriteRegister(AcadiaR1.L0_KPOLE2.Address)
                    Else
                        i2cWriteRegister(AcadiaR1.L1_KPOLE2.Address)
                    End If
                End If
            End If

            bodeCrossoverFreq = -1.0
            bodePhaseMargin = -1.0
            bodeGainMargin = -1.0
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1.0 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1.0 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1.0 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same decoding as CalculateKpole1, but with exponent offset 8 and a 24 MHz factor.
    ''' </summary>
    Private Sub CalculateKpole2()
        Dim nudKpoleValue, manBits, expBits As Integer

        nudKpoleValue = ModifyKpoles(nudKpole2.Value, numberOfPhases)

        Dim a As String = Int2Bin(nudKpoleValue, 4)
        manBits = Math.Floor(nudKpoleValue / 4)
        expBits = nudKpoleValue Mod 4
        Dim q As Single = (4 + expBits) * 2 ^ (manBits - 8)
        ' Code 4 gives q = 1/32, so lpf2 = 750000 / (π * √3.8740) ≈ 121.3 kHz.
        lpf2 = (q * 24000000) / (Math.PI * (4 - (4 * q) - q ^ 2) ^ 0.5)
    End Sub

#End Region

#Region " PWM Dependent Kp And Kd Scaling "
    ''' <summary>
    ''' Removes the per-phase Kp offset (0, 2, 3, 4, 5, 5, 6, 6 for 1–8 phases). Any other phase
    ''' count leaves the value unchanged.
    ''' </summary>
    Private Function ModifyKp(ByVal nudKpValue As Integer, ByVal numberOfPhases As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                nudKpValue = nudKpValue - 0
            Case 2
                nudKpValue = nudKpValue - 2
            Case 3
                nudKpValue = nudKpValue - 3
            Case 4
                nudKpValue = nudKpValue - 4
            Case 5
                nudKpValue = nudKpValue - 5
            Case 6
                nudKpValue = nudKpValue - 5
            Case 7
                nudKpValue = nudKpValue - 6
            Case 8
                nudKpValue = nudKpValue - 6
        End Select
        ' The result is clamped at 0, so small codes at high phase counts all decode as code 0.
        If nudKpValue < 0 Then nudKpValue = 0
        Return nudKpValue
    End Function

    ''' <summary>
    ''' Uses the Kd offsets 0, 4, 6, 8, 9, 10, 11, 12 for 1–8 phases, with the same clamp at 0.
    ''' </summary>
    Private Function ModifyKd(ByVal nudKdValue As Integer, ByVal numberOfPhases As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                nudKdValue = nudKdValue - 0
            Case 2
                nudKdValue = nudKdValue - 4
            Case 3
                nudKdValue = nudKdValue - 6
            Case 4
                nudKdValue = nudKdValue - 8
            Case 5
                nudKdValue = nudKdValue - 9
            Case 6
                nudKdValue = nudKdValue - 10
            Case 7
                nudKdValue = nudKdValue - 11
            Case 8
                nudKdValue = nudKdValue - 12
        End Select
        If nudKdValue < 0 Then nudKdValue = 0
        Return nudKdValue
    End Function

    ''' <summary>
    ''' Adds the Kp-style offsets instead of subtracting them and has no upper clamp. With 8 phases,
    ''' pole code 15 becomes 21.
    ''' </summary>
    Private Function ModifyKpoles(ByVal nudKpolesValue As Integer, ByVal numberOfPhases As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                nudKpolesValue = nudKpolesValue - 0
            Case 2
                nudKpolesValue = nudKpolesValue + 2
            Case 3
                nudKpolesValue = nudKpolesValue + 3
            Case 4
                nudKpolesValue = nudKpolesValue + 4
            Case 5
                nudKpolesValue = nudKpolesValue + 5
            Case 6
                nudKpolesValue = nudKpolesValue + 5
            Case 7
                nudKpolesValue = nudKpolesValue + 6
            Case 8
                nudKpolesValue = nudKpolesValue + 6
        End Select
        Return nudKpolesValue
    End Function
#End Region

#Region " Pole Zero -- PID Conversion "

    ''' <summary>
    ''' nudKp is set first because PoleZero2Ki and PoleZero2Kd read nudKp.Value, so they work from
    ''' the Kp just chosen.
    ''' </summary>
    Private Sub btnPoleZero2Pid_Click(sender As Object, e As EventArgs) Handles btnPoleZero2Pid.Click
        Try
            SetValue(nudKp, ScaleUpKp(PoleZero2Kp))
            ' Ki has no phase offset, so its code is used directly.
            SetValue(nudKi, PoleZero2Ki)
            SetValue(nudKd, ScaleUpKd(PoleZero2Kd))
            ' ScaleDownKpole subtracts what ModifyKpoles adds, so decoding the stored code brings
            ' back the chosen pole code.
            SetValue(nudKpole1, ScaleDownKpole(PoleZero2Kpole1(), numberOfPhases))
            SetValue(nudKpole2, ScaleDownKpole(PoleZero2Kpole2(), numberOfPhases))

            bodeCrossoverFreq = -1.0
            bodePhaseMargin = -1.0
            bodeGainMargin = -1.0
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()
            If bodeCrossoverFreq = -1.0 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1.0 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1.0 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If
        Catch ex As Exception
            ' Any exception in the sequence stops the remaining steps and is only shown to the
            ' user. Controls already set keep their new values.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each step reads only the PID controls and writes a different pole-zero control, so the order
    ''' of the four calls does not change their results.
    ''' </summary>
    Private Sub btnPid2PoleZero_Click(sender As Object, e As EventArgs) Handles btnPid2PoleZero.Click
        Pid2Gain()
        Pid2Zero()
        Pid2Pole1()
        Pid2Pole2()
    End Sub

    ''' <summary>
    ''' Returns the 6-bit code whose decoded Kp, (4 + expBits) * 2^(manBits - 13), is nearest the
    ''' gain entered in dB. ScaleUpKp then adds the phase offset.
    ''' </summary>
    Private Function PoleZero2Kp() As Integer
        Dim poleZeroGain As Single, bestIndex As Single, manBits, expBits, Kp As Single, bestError As Single
        Dim i As Integer
        bestIndex = 0
        ' Converts dB to a linear ratio: 0 dB gives 1, which manBits 11 and expBits 0 match
        ' exactly (4 * 2^-2).
        poleZeroGain = 10 ^ (nudPoleZeroGain.Value / 20)
        For i = 0 To 63
            Dim a As String = Int2Bin(i, 6)
            manBits = Bin2Int(a.Substring(0, 4), False)
            expBits = Bin2Int(a.Substring(4, 2), False)
            Kp = (4 + expBits) * 2 ^ (manBits - 13)
            Kp = Math.Abs(Kp - poleZeroGain)
            ' The first code seeds the best error. The strict comparison below keeps the lowest
            ' code when two codes tie.
            If i = 0 Then bestError = Kp
            If Kp < bestError Then
                bestError = Kp
                bestIndex = i
            End If
        Next
        Return bestIndex
    End Function

    ''' <summary>
    ''' Builds the integrator target from the two zero frequencies and the current Kp, then searches
    ''' all 64 codes for the nearest match.
    ''' </summary>
    Private Function PoleZero2Ki() As Integer
        Dim C1 As Single, C2 As Single, wz1 As Single, wz2 As Single
        Dim [Cint] As Single, kpGain As Single, Cfilt As Single, ki As Single
        Dim bestIndex, i As Integer, manBits, expBits As Single, q As Single, bestError As Single

        bestIndex = 0
        [Cint] = 1 / 24000000
        wz1 = nudZero1.Value * 1000
        wz2 = nudZero2.Value * 1000
        ' For zeros in kHz, C2 = 1/(wz1·wz2) and C1 = −(1/wz1 + 1/wz2). For 10 kHz and 10 kHz, C2
        ' = 1e-8 and C1 = −2e-4.
        C2 = 1 / (wz1 * wz2)
        C1 = -C2 * (wz1 + wz2)
        Dim a1 As String = Int2Bin(ScaleDownKp(nudKp.Value, numberOfPhases), 6)
        manBits = Bin2Int(a1.Substring(0, 4), False)
        expBits = Bin2Int(a1.Substring(4, 2), False)
        ' Kp is decoded here with the same exponent offset of 13 as PoleZero2Kp, after removing
        ' the phase offset.
        kpGain = (4 + expBits) * 2 ^ (manBits - 13)
        ' With Kp 1 and the zeros above, ki = 2e-4 / 2π ≈ 3.18e-5.
        ki = -C1 / (kpGain * 2 * Math.PI)
        ' Cint is one 24 MHz period, so Cfilt ≈ 4.17e-8 / 3.18e-5 ≈ 1.31e-3.
        Cfilt = [Cint] / ki

        For i = 0 To 63
            Dim a As String = Int2Bin(i, 6)
            manBits = Bin2Int(a.Substring(0, 4), False)
            expBits = Bin2Int(a.Substring(4, 2), False)
            ' The search grid here uses exponent offset 23. For Cfilt 1.31e-3 the nearest entry is
            ' manBits 11, expBits 1 (5 * 2^-12 ≈ 1.22e-3).
            q = (4 + expBits) * 2 ^ (manBits - 23)
            q = Math.Abs(q - Cfilt)
            If i = 0 Then bestError = q
            If q < bestError Then
                bestError = q
                bestIndex = i
            End If
        Next

        Return bestIndex
    End Function

    ''' <summary>
    ''' Builds the derivative target from the zeros and current Kp, then picks the nearest of the 64
    ''' Kd codes before ScaleUpKd adds the phase offset.
    ''' </summary>
    Private Function PoleZero2Kd() As Integer
        Dim C1 As Single, C2 As Single, kdValue As Single, wz1 As Single, wz2 As Single
        Dim [Cint] As Single, kpGain As Single, Cfilt As Single
        Dim bestIndex, i As Integer, manBits, expBits As Single, q As Single, bestError As Single

        bestIndex = 0
        [Cint] = 1 / 24000000
        wz1 = nudZero1.Value * 1000
        wz2 = nudZero2.Value * 1000
        C2 = 1 / (wz1 * wz2)
        C1 = -C2 * (wz1 + wz2)
        Dim a1 As String = Int2Bin(ScaleDownKp(nudKp.Value, numberOfPhases), 6)
        manBits = Bin2Int(a1.Substring(0, 4), False)
        expBits = Bin2Int(a1.Substring(4, 2), False)
        kpGain = (4 + expBits) * 2 ^ (manBits - 13)

        ' Since −C2/C1 = 1/(wz1 + wz2), this is Kp / (2π(wz1 + wz2)). For 10 kHz zeros and Kp 1
        ' that is about 7.96e-6.
        kdValue = -(C2 * kpGain) / (2 * Math.PI * C1)

        ' Multiplying by 24 MHz gives about 191 for the example above.
        Cfilt = kdValue / [Cint]

        For i = 0 To 63
            Dim a As String = Int2Bin(i, 6)
            manBits = Bin2Int(a.Substring(0, 4), False)
            expBits = Bin2Int(a.Substring(4, 2), False)
            ' Same grid as CalculateKd. For 191 the nearest entry is manBits 15, expBits 2, giving
            ' 192.
            q = (4 + expBits) * 2 ^ (manBits - 10)
            q = Math.Abs(q - Cfilt)
            If i = 0 Then bestError = q

            If q < bestError Then
                bestError = q
                bestIndex = i
            End If
        Next

        Return bestIndex
    End Function

    ''' <summary>
    ''' Inverts the CalculateKpole1 formula: solving f = q·48e6 / (π√(4 − 4q − q²)) for q gives a·q²
    ''' + b·q + c = 0 with these coefficients, and the positive root is taken.
    ''' </summary>
    Private Function PoleZero2Kpole1() As Integer
        Dim f1 As Single, a As Single, b As Single, c As Single
        Dim bestFoundIndex, i As Integer
        Dim bestError, error1, q As Single
        bestFoundIndex = 0
        f1 = nudPole1.Value * 1000
        a = 48000000.0 ^ 2 + Math.PI ^ 2 * f1 * f1
        b = (2 * Math.PI) ^ 2 * f1 * f1
        c = -b
        q = (-b + Math.Sqrt(b * b - 4 * a * c)) / (2 * a)
        ' Only 16 codes are searched, with a 2-bit/2-bit split of the 4-character string. A 120.3
        ' kHz pole returns to q ≈ 1/64, i.e. manBits 1, expBits 0.
        For i = 0 To 15
            Dim a1 As String = Int2Bin(i, 4)
            Dim manBits As Integer = Bin2Int(a1.Substring(0, 2), False)
            Dim expBits As Integer = Bin2Int(a1.Substring(2, 2), False)
            error1 = (4 + expBits) * 2 ^ (manBits - 9)
            error1 = Math.Abs(error1 - q)
            If i = 0 Then bestError = error1
            If error1 < bestError Then
                bestError = error1
                bestFoundIndex = i
            End If
        Next

        Return bestFoundIndex
    End Function

    ''' <summary>
    ''' Same inversion as PoleZero2Kpole1, for the 24 MHz formula of CalculateKpole2 and its
    ''' exponent offset of 8.
    ''' </summary>
    Private Function PoleZero2Kpole2() As Integer
        Dim f1 As Single, a As Single, b As Single, c As Single
        Dim bestFoundIndex, i As Integer
        Dim bestError, error1, q As Single
        bestFoundIndex = 0
        f1 = nudPole2.Value * 1000
        a = 24000000.0 ^ 2 + Math.PI ^ 2 * f1 * f1
        b = (2 * Math.PI) ^ 2 * f1 * f1
        c = -b
        q = (-b + Math.Sqrt(b * b - 4 * a * c)) / (2 * a)
        For i = 0 To 15
            Dim a1 As String = Int2Bin(i, 4)
            Dim manBits As Integer = Bin2Int(a1.Substring(0, 2), False)
            Dim expBits As Integer = Bin2Int(a1.Substring(2, 2), False)
            error1 = (4 + expBits) * 2 ^ (manBits - 8)
            error1 = Math.Abs(error1 - q)
            If i = 0 Then bestError = error1
            If error1 < bestError Then
                bestError = error1
                bestFoundIndex = i
            End If
        Next

        Return bestFoundIndex
    End Function

    ''' <summary>
    ''' Adds the Kp phase offset back onto a searched code. There is no upper limit, so the result
    ''' can exceed 63.
    ''' </summary>
    Private Function ScaleUpKp(ByVal value As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                value = value + 0
            Case 2
                value = value + 2
            Case 3
                value = value + 3
            Case 4
                value = value + 4
            Case 5
                value = value + 5
            Case 6
                value = value + 5
            Case 7
                value = value + 6
            Case 8
                value = value + 6
        End Select
        Return value
    End Function

    ''' <summary>
    ''' Adds the Kd phase offset, mirroring ModifyKd without its clamp.
    ''' </summary>
    Private Function ScaleUpKd(ByVal value As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                value = value + 0
            Case 2
                value = value + 4
            Case 3
                value = value + 6
            Case 4
                value = value + 8
            Case 5
                value = value + 9
            Case 6
                value = value + 10
            Case 7
                value = value + 11
            Case 8
                value = value + 12
        End Select
        Return value
    End Function

    ''' <summary>
    ''' Adds the pole offset and caps the result at 15.
    ''' </summary>
    Private Function ScaleUpKpole(ByVal value As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                value = value + 0
            Case 2
                value = value + 2
            Case 3
                value = value + 3
            Case 4
                value = value + 4
            Case 5
                value = value + 5
            Case 6
                value = value + 5
            Case 7
                value = value + 6
            Case 8
                value = value + 6
        End Select
        If value > 15 Then
            Return 15
        Else
            Return value
        End If
    End Function

    ''' <summary>
    ''' Subtracts the Kp offset with no lower clamp. With 8 phases, code 2 gives −4.
    ''' </summary>
    Private Function ScaleDownKp(ByVal value As Integer, ByVal numberOfPhases As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                value = value - 0
            Case 2
                value = value - 2
            Case 3
                value = value - 3
            Case 4
                value = value - 4
            Case 5
                value = value - 5
            Case 6
                value = value - 5
            Case 7
                value = value - 6
            Case 8
                value = value - 6
        End Select
        Return value
    End Function

    Private Function ScaleDownKd(ByVal value As Integer, ByVal numberOfPhases As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                value = value - 0
            Case 2
                value = value - 4
            Case 3
                value = value - 6
            Case 4
                value = value - 8
            Case 5
                value = value - 9
            Case 6
                value = value - 10
            Case 7
                value = value - 11
            Case 8
                value = value - 12
        End Select
        Return value
    End Function

    ''' <summary>
    ''' Subtracts the pole offsets, undoing ModifyKpoles; it can go negative for small codes.
    ''' </summary>
    Private Function ScaleDownKpole(ByVal value As Integer, ByVal numberOfPhases As Integer) As Integer
        Select Case numberOfPhases
            Case 1
                value = value + 0
            Case 2
                value = value - 2
            Case 3
                value = value - 3
            Case 4
                value = value - 4
            Case 5
                value = value - 5
            Case 6
                value = value - 5
            Case 7
                value = value - 6
            Case 8
                value = value - 6
        End Select
        Return value
    End Function

    ''' <summary>
    ''' Decodes the phase-adjusted Kp with exponent offset 13 and writes it as whole dB. Kp 1 gives
    ''' 0 dB.
    ''' </summary>
    Private Sub Pid2Gain()
        Dim expBits, manBits, Kp As Single
        Dim a As String = Int2Bin(ScaleDownKp(nudKp.Value, numberOfPhases), 6)
        manBits = Bin2Int(a.Substring(0, 4), False)
        expBits = Bin2Int(a.Substring(4, 2), False)
        Kp = (4 + expBits) * 2 ^ (manBits - 13)
        SetValue(nudPoleZeroGain, CSng(Math.Round(20 * Math.Log10(Kp))))
    End Sub

    ''' <summary>
    ''' Decodes Kp, Ki and Kd, then solves a·z² + realPartoZ12·z + 1 = 0 for the two zero
    ''' frequencies in Hz. They are written in kHz.
    ''' </summary>
    Private Sub Pid2Zero()
        Dim Cf, [Cint], wp, a, realPartoZ12, z1, z2, KP, kiValue, kdValue, expBits, manBits As Single
        Dim a1 As String = Int2Bin(ScaleDownKp(nudKp.Value, numberOfPhases), 6)
        manBits = Bin2Int(a1.Substring(0, 4), False)
        expBits = Bin2Int(a1.Substring(4, 2), False)
        ' Kp is decoded here with exponent offset 9, unlike the offset of 13 in Pid2Gain and
        ' PoleZero2Kp.
        KP = (4 + expBits) * 2 ^ (manBits - 9)
        Dim a2 As String = Int2Bin(nudKi.Value, 6)
        manBits = Bin2Int(a2.Substring(0, 4), False)
        expBits = Bin2Int(a2.Substring(4, 2), False)
        kiValue = (4 + expBits) * 2 ^ (manBits - 21)
        Dim a3 As String = Int2Bin(ScaleDownKd(nudKd.Value, numberOfPhases), 6)
        manBits = Bin2Int(a3.Substring(0, 4), False)
        expBits = Bin2Int(a3.Substring(4, 2), False)
        kdValue = (4 + expBits) * 2 ^ (manBits - 10)
        [Cint] = 1 / 24000000
        ' Cf and wp rebuild from Ki and Kd the same Cint-based quantities that PoleZero2Ki and
        ' PoleZero2Kd derive from the zeros.
        Cf = [Cint] / kiValue
        wp = [Cint] * kdValue
        a = (2 * Math.PI) ^ 2 * Cf * wp
        realPartoZ12 = -KP * Cf * 2 * Math.PI
        ' Math.Abs keeps the square root real when the discriminant is negative, so complex zeros
        ' come out as two real values instead of failing.
        z1 = (-realPartoZ12 - Math.Sqrt(Math.Abs(realPartoZ12 * realPartoZ12 - 4 * a))) / (2 * a)
        z2 = (-realPartoZ12 + Math.Sqrt(Math.Abs(realPartoZ12 * realPartoZ12 - 4 * a))) / (2 * a)
        Try
            SetValue(nudZero1, CSng(Math.Round(z1 / 1000)))
        Catch ex As Exception
            ' If writing the rounded value throws, the control falls back to 1.
            SetValue(nudZero1, 1)
        End Try
        Try
            SetValue(nudZero2, CSng(Math.Round(z2 / 1000)))
        Catch ex As Exception
            SetValue(nudZero2, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the CalculateKpole1 formula to the current pole code and writes the result as whole
    ''' kHz, falling back to 1 if the write throws.
    ''' </summary>
    Private Sub Pid2Pole1()
        Dim manBits, expBits, Q, c, f1 As Single
        ' The pole code is scaled up the same way as in CalculateKpole1 before decoding.
        Dim nudKpoleValue As Integer = ModifyKpoles(nudKpole1.Value, numberOfPhases)
        manBits = Math.Floor(nudKpoleValue / 4)
        expBits = nudKpoleValue Mod 4
        Q = (4 + expBits) * 2 ^ (manBits - 9)
        c = 48000000
        ' Code 4 gives about 120 kHz. A q large enough to make the root term negative yields NaN.
        f1 = (Q * c) / (Math.PI * Math.Sqrt(4 - 4 * Q - Q * Q))
        Try
            SetValue(nudPole1, CSng(Math.Round(f1 / 1000)))
        Catch ex As Exception
            SetValue(nudPole1, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Same as Pid2Pole1 with the CalculateKpole2 constants: exponent offset 8 and 24 MHz.
    ''' </summary>
    Private Sub Pid2Pole2()
        Dim manBits, expBits, Q, c, f1 As Single
        Dim nudKpoleValue As Integer = ModifyKpoles(nudKpole2.Value, numberOfPhases)
        manBits = Math.Floor(nudKpoleValue / 4)
        expBits = nudKpoleValue Mod 4
        Q = (4 + expBits) * 2 ^ (manBits - 8)
        c = 24000000
        f1 = (Q * c) / (Math.PI * Math.Sqrt(4 - 4 * Q - Q * Q))
        Try
            SetValue(nudPole2, CSng(Math.Round(f1 / 1000)))
        Catch ex As Exception
            SetValue(nudPole2, 1)
        End Try
    End Sub

#End Region

End Class
