' Lets the user set loop-compensator register codes for Ki, Kd and two pole filters, decodes each
' code into a coefficient, and mirrors the result into an equivalent gain, zero and pole view that
' can also be converted back into codes. Each code is split into an exponent and a two-bit
' fraction, giving (4 + fraction) * 2^(exponent - bias) with a fixed bias per coefficient.
' Changing a code sets the shared ki, Kd, lpf1 or lpf2 value, stores the code for loop 0 or loop 1
' through UsbCommandModule, refreshes the gain, zero and pole controls, optionally sends the
' register over I2C, then redraws the Bode plot and its margins. The Kp, Kd and Kpole codes on
' screen are offset by an amount that depends on numberOfPhases, and the ScaleUp, ScaleDown and
' Modify helpers add or remove that offset.
Partial Public Class AcadiaR1PIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Ki handler: decode the code, store it in the loop's KI register, refresh the pole-zero view,
    ''' optionally push it over I2C, then recompute and redraw the Bode results.
    ''' </summary>
    Private Sub nudKi_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKi.ValueChanged

        ' The orange button colour doubles as a busy flag, so a Ki change raised while this
        ' handler is still running is ignored rather than handled again.
        If formLoaded And btnBodePlot.BackColor <> Color.Orange Then

            btnBodePlot.BackColor = Color.Orange

            'Calculate Ki
            CalculateKi()
            ' Example: a code whose exponent is 9 and fraction 1 gives ki = 5 * 2^-12 ≈ 0.00122,
            ' shown as "-58.3 dB".
            lblKi.Text = Format(20 * Math.Log10(ki), "##0.0") + " dB"
            'Write to device register
            If _loopNumber = 0 Then
                ' Ki has no phase offset, so the raw control value is what goes to the L0 or L1
                ' register; _loopNumber 0 selects L0 and any other value selects L1.
                UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_KI, Convert.ToInt32(nudKi.Value))
            Else
                UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_KI, Convert.ToInt32(nudKi.Value))
            End If
            'Calculate Zero and Gain
            CalculateGainZeroPole()

            'Write I2c if Tuning is On
            If chkTuningOn.Checked Then
                ' The I2C write happens only when tuning is checked and i2cOK is exactly 2; only
                ' the address is passed, because the new value was already handed to
                ' UpdateWordRegisterValue above.
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    If _loopNumber = 0 Then
                        UsbCommandModule.i2cWriteRegister(AcadiaR1RegisterList.AcadiaR1.L0_KI.Address)
                    Else
                        UsbCommandModule.i2cWriteRegister(AcadiaR1RegisterList.AcadiaR1.L1_KI.Address)
                    End If
                End If

            End If


            'Calculate Bode plot values
            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            ' The three results were just reset to -1, so any of them that CalculateBodePhaseGain
            ' does not set is shown as "---" or "N/A" below.
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()

            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                ' The crossover frequency is divided by 1000 and shown without its sign, matching
                ' the kHz scaling used for the pole labels.
                txtCrossOverFreq.Text = Format(Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If


            ' Clearing the orange colour re-enables this handler and the Kd handler for the next
            ' change.
            btnBodePlot.BackColor = Color.White
        End If


    End Sub


    ''' <summary>
    ''' Ki uses a 6-bit code: the first four binary digits are the exponent, the last two the
    ''' fraction, and the bias is 21.
    ''' </summary>
    Private Sub CalculateKi()

        Dim Ki_value As Integer = Convert.ToInt32(nudKi.Value)
        Dim Ki_decriment As String = UtilityModule.Int2Bin(Ki_value, 6)
        Dim Iexp As Single = Bin2Int(Ki_decriment.Substring(0, 4), False)
        Dim Ifrac As Single = Bin2Int(Ki_decriment.Substring(4, 2), False)
        ' The largest code, exponent 15 and fraction 3, gives 7 * 2^-6 ≈ 0.109, and code 0 gives 4
        ' * 2^-21.
        ki = (4 + Ifrac) * 2 ^ (Iexp - 21)

    End Sub


    ''' <summary>
    ''' Same flow as the Ki handler but for the KD registers; the raw control value is written,
    ''' while the displayed dB value uses the phase-adjusted code from CalculateKd.
    ''' </summary>
    Private Sub nudKd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKd.ValueChanged

        If formLoaded And btnBodePlot.BackColor <> Color.Orange Then

            btnBodePlot.BackColor = Color.Orange

            'Calculate Kd
            CalculateKd()
            ' Kd is decoded with bias 8, so for example exponent 8 and fraction 0 gives Kd = 4 and
            ' the label reads "12.0 dB".
            lblKd.Text = Format(20 * Math.Log10(Kd), "##0.0") + " dB"
            'Write to device register
            If _loopNumber = 0 Then
                UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_KD, Convert.ToInt32(nudKd.Value))
            Else
                UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_KD, Convert.ToInt32(nudKd.Value))
            End If
            'Calculate Zero and Gain
            CalculateGainZeroPole()

            'Write I2c if Tuning is On
            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    If _loopNumber = 0 Then
                        UsbCommandModule.i2cWriteRegister(AcadiaR1RegisterList.AcadiaR1.L0_KD.Address)
                    Else
                        UsbCommandModule.i2cWriteRegister(AcadiaR1RegisterList.AcadiaR1.L1_KD.Address)
                    End If

                End If

            End If

            'Calculate Bode plot values
            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()

            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If


            btnBodePlot.BackColor = Color.White


        End If


    End Sub

    Private Sub CalculateKd()

        ' The on-screen code is reduced by the phase offset first; with numberOfPhases = 4 a
        ' control value of 40 becomes 32, and anything that would drop below zero is held at 0.
        Dim Kd_value As Integer = ModifyKd(Convert.ToInt32(nudKd.Value), numberOfPhases)
        Dim Kd_decriment As String = UtilityModule.Int2Bin(Kd_value, 6)
        Dim Dexp As Single = Bin2Int(Kd_decriment.Substring(0, 4), False)
        Dim Dfrac As Single = Bin2Int(Kd_decriment.Substring(4, 2), False)
        ' Code 32 splits into exponent 8 and fraction 0, so Kd = 4 * 2^0 = 4.
        Kd = (4 + Dfrac) * 2 ^ (Dexp - 8)

    End Sub


    ''' <summary>
    ''' Unlike the Ki and Kd handlers, the pole handlers have no busy-colour guard and run for every
    ''' change once formLoaded is set.
    ''' </summary>
    Private Sub nudKpole1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKpole1.ValueChanged

        If formLoaded Then

            'Calculate Kpole1
            CalculateKpole1()
            ' lpf1 holds a frequency, so dividing by 1000 gives the kHz label.
            lblKpole1.Text = Format(lpf1 / 1000, "###0.0") + " KHz"
            'Write to device register
            If _loopNumber = 0 Then
                UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_KPOLE1, Convert.ToInt32(nudKpole1.Value))
            Else
                UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_KPOLE1, Convert.ToInt32(nudKpole1.Value))
            End If
            'Calculate Zero and Gain
            CalculateGainZeroPole()

            'Write I2c if Tuning is On
            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    If _loopNumber = 0 Then
                        UsbCommandModule.i2cWriteRegister(AcadiaR1RegisterList.AcadiaR1.L0_KPOLE1.Address)
                    Else
                        UsbCommandModule.i2cWriteRegister(AcadiaR1RegisterList.AcadiaR1.L1_KPOLE1.Address)
                    End If
                End If

            End If

            'Calculate Bode plot values
            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()

            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If

        End If

    End Sub

    ''' <summary>
    ''' Pole codes are 4 bits: the exponent is the code divided by 4 (rounded down) and the fraction
    ''' is the remainder, with bias 9 for pole 1; ModifyKpoles adds the phase offset first and does
    ''' not clamp.
    ''' </summary>
    Private Sub CalculateKpole1()

        Dim LPFValue As Integer = ModifyKpoles(Convert.ToInt32(nudKpole1.Value), numberOfPhases)
        Dim Kpole1_decriment As String = UtilityModule.Int2Bin(LPFValue, 4)
        Dim LPF1exp As Single = Math.Floor(LPFValue / 4)
        Dim LPF1frac As Single = (LPFValue Mod 4)
        Dim lpf1Coef As Single = (4 + LPF1frac) * 2 ^ (LPF1exp - 9)
        ' Example: code 5 gives exponent 1 and fraction 1, so the coefficient is 5/256 ≈ 0.0195
        ' and lpf1 ≈ 937500 / (π * 1.980) ≈ 150.7 kHz.
        lpf1 = lpf1Coef * 48000000 / (Math.PI * ((4 - 4 * lpf1Coef - lpf1Coef ^ 2) ^ 0.5))

    End Sub

    ''' <summary>
    ''' Same flow as the pole-1 handler but for the KPOLE2 registers, with its own bias and scale
    ''' factor.
    ''' </summary>
    Private Sub nudKpole2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKpole2.ValueChanged

        If formLoaded Then

            'Calculate Kpole2
            CalculateKpole2()
            lblKpole2.Text = Format(lpf2 / 1000, "###0.0") + " KHz"
            'Write to device register
            If _loopNumber = 0 Then
                UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L0_KPOLE2, Convert.ToInt32(nudKpole2.Value))
            Else
                UsbCommandModule.UpdateWordRegisterValue(GlobalVariables.SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.L1_KPOLE2, Convert.ToInt32(nudKpole2.Value))
            End If
            'Calculate Zero and Gain
            CalculateGainZeroPole()

            'Write I2c if Tuning is On
            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    ' Only this handler turns the tuning check box text orange, and nothing in
                    ' this file sets it back.
                    chkTuningOn.ForeColor = Color.Orange
                    If _loopNumber = 0 Then
                        UsbCommandModule.i2cWriteRegister(AcadiaR1RegisterList.AcadiaR1.L0_KPOLE2.Address)
                    Else
                        UsbCommandModule.i2cWriteRegister(AcadiaR1RegisterList.AcadiaR1.L1_KPOLE2.Address)
                    End If
                End If

            End If

            'Calculate Bode plot values
            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()

            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If

        End If

    End Sub


    ''' <summary>
    ''' Pole 2 uses the same 4-bit split as pole 1, but with bias 8 and 24,000,000 in place of
    ''' 48,000,000.
    ''' </summary>
    Private Sub CalculateKpole2()

        Dim LPFValue As Integer = ModifyKpoles(Convert.ToInt32(nudKpole2.Value), numberOfPhases)
        Dim Kpole2_decriment As String = UtilityModule.Int2Bin(LPFValue, 4)
        Dim LPF2exp As Single = Math.Floor(LPFValue / 4)
        Dim LPF2frac As Single = (LPFValue Mod 4)
        Dim lpf2Coef As Single = (4 + LPF2frac) * 2 ^ (LPF2exp - 8)
        ' With code 5 the coefficient is 5/128 ≈ 0.0391, so lpf2 ≈ 937500 / (π * 1.961) ≈ 152.2
        ' kHz.
        lpf2 = lpf2Coef * 24000000 / (Math.PI * ((4 - 4 * lpf2Coef - lpf2Coef ^ 2) ^ 0.5))

    End Sub

    ''' <summary>
    ''' Removes the Kp phase offset (0, 2, 3, 4, 5, 5, 6, 6 for 1 to 8 phases) and clamps below at
    ''' 0; any other phase count leaves the value unchanged.
    ''' </summary>
    Private Function ModifyKp(ByVal nudKpValue As Integer, ByVal numberOfPhases As Integer) As Integer

        Select Case numberOfPhases
            Case 1
                nudKpValue = nudKpValue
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
        If nudKpValue < 0 Then
            nudKpValue = 0
        End If
        Return nudKpValue

    End Function


    ''' <summary>
    ''' Removes the Kd phase offset (0, 4, 6, 8, 9, 10, 11, 12 for 1 to 8 phases), clamping at 0,
    ''' which keeps the code non-negative before CalculateKd converts it to binary.
    ''' </summary>
    Private Function ModifyKd(ByVal nudKdValue As Integer, ByVal numberOfPhases As Integer) As Integer

        Select Case numberOfPhases
            Case 1
                nudKdValue = nudKdValue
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
        If nudKdValue < 0 Then
            nudKdValue = 0
        End If
        Return nudKdValue

    End Function

    ''' <summary>
    ''' Adds the Kpole phase offset, which has the same sizes as the Kp offset; unlike ScaleUpKpole
    ''' it does not cap the result at 15.
    ''' </summary>
    Private Function ModifyKpoles(ByVal nudKpolesValue As Integer, ByVal numberOfPhases As Integer) As Integer

        Select Case numberOfPhases
            Case 1
                nudKpolesValue = nudKpolesValue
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

    ''' <summary>
    ''' Converts the user's gain, zero and pole entries into the nearest register codes, writes them
    ''' into the code controls, then refreshes the Bode results; an exception from any step skips
    ''' the rest and is discarded without a message.
    ''' </summary>
    Private Sub btnPoleZero2Pid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPoleZero2Pid.Click

        'Convert Zeros and Gains to Pids
        Try
            ' Kp is set first because PoleZero2Ki and PoleZero2Kd read nudKp; if setting nudKi
            ' runs its handler, the zero controls may already be rewritten when PoleZero2Kd reads
            ' them.
            SetValue(nudKp, ScaleUpKp(PoleZero2Kp))
            SetValue(nudKi, PoleZero2Ki)
            SetValue(nudKd, ScaleUpKd(PoleZero2Kd))
            ' The pole searches return raw 4-bit codes, so the phase offset is removed here to get
            ' the on-screen value; ScaleDownKpole does not clamp, so small codes can go negative.
            SetValue(nudKpole1, ScaleDownKpole(PoleZero2Kpole1, numberOfPhases))
            SetValue(nudKpole2, ScaleDownKpole(PoleZero2Kpole2, numberOfPhases))

            'Calculate Bode plot values
            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()

            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
            End If


        Catch ex As Exception


        End Try


    End Sub

    ''' <summary>
    ''' Rebuilds the gain, zero and pole controls from the current code controls; each step reads
    ''' the code controls independently, so their order does not change the result.
    ''' </summary>
    Private Sub CalculateGainZeroPole()

        Pid2Gain()
        Pid2Zero()
        Pid2Pole1()
        Pid2Pole2()

    End Sub

    ''' <summary>
    ''' Converts the dB gain to a linear value and tries all 64 Kp codes (bias 11), returning the
    ''' code whose decoded value is closest; for -6 dB the target is 0.501 and code 32 (exponent 8,
    ''' fraction 0, value 0.5) wins.
    ''' </summary>
    Private Function PoleZero2Kp() As Integer

        Dim gain As Single = 10 ^ (nudPoleZeroGain.Value / 20)

        Dim n As Integer = 0

        Dim ValueFirst As Single
        Dim ValueFrac As Single
        Dim myNewValue As Single
        Dim initialDifference As Single
        Dim maxN As Single = 0.0!

        'Find Kp numeric value for dB gain entered by user
        For n = 0 To 63
            Dim binFirst As String = Int2Bin(n, 6)
            ValueFirst = Bin2Int(binFirst.Substring(0, 4), False)
            ValueFrac = Bin2Int(binFirst.Substring(4, 2), False)
            myNewValue = (4 + ValueFrac) * 2 ^ (ValueFirst - 11)    'Where Kp base 2 exponent is -11
            myNewValue = Math.Abs(myNewValue - gain)

            'Initial Assignment so that you have an absolute value to check against
            If n = 0 Then
                initialDifference = myNewValue
            End If

            'Checks the last value against the current value
            If (myNewValue < initialDifference) Then
                ' The comparison is strict, so on a tie the lowest code is kept, and code 0 is the
                ' result when no later code is closer.
                initialDifference = myNewValue
                maxN = n
            End If
        Next n

        ' maxN is a Single holding a whole number, so the conversion to Integer is exact.
        Return maxN

    End Function

    ''' <summary>
    ''' Finds the Ki code whose decoded value (bias 21) best matches the integrator gain implied by
    ''' the two zeros and the current Kp setting.
    ''' </summary>
    Private Function PoleZero2Ki() As Integer

        Dim maxN As Single = 0.0!

        ' Ts is 1/24,000,000, the same time step used by Pid2Zero and PoleZero2Kd.
        Dim Ts As Single = 0.0000000416666666666667!

        'Scale user inputs
        Dim zero1Radians As Single = nudZero1.Value * 1000
        Dim zero2Radians As Single = nudZero2.Value * 1000

        'Calculate A0 and A1
        Dim A0 As Single = 1 / (zero1Radians * zero2Radians)
        ' A0 and A1 are the coefficients of (1 + s/z1)(1 + s/z2) with the zeros in the units
        ' entered times 1000, giving A0 = 1/(z1*z2) and A1 = -(z1+z2)/(z1*z2).
        Dim A1 As Single = -A0 * (zero1Radians + zero2Radians)

        'Calculate Kp for reference
        Dim gain2 As String = UtilityModule.Int2Bin(ScaleDownKp(Convert.ToInt32(nudKp.Value), numberOfPhases), 6)
        Dim nudKpExponent As Single = Bin2Int(gain2.Substring(0, 4), False)
        Dim nudKpFraction As Single = Bin2Int(gain2.Substring(4, 2), False)
        Dim KpValue As Single = (4 + nudKpFraction) * 2 ^ (nudKpExponent - 11)

        'Target Ki value
        Dim gain3 As Single = -A1 / (KpValue * 2 * Math.PI)
        ' gain3 works out to (z1+z2) / (z1*z2 * 2π * Kp), and the Ki target is Ts divided by it,
        ' which is the inverse of A0 = Ts / Ki in Pid2Zero.
        Dim KiTarget As Single = Ts / gain3

        Dim n As Integer = 0

        Dim binFirst As String
        Dim ValueFirst As Single
        Dim ValueFrac As Single
        Dim myNewValue As Single
        Dim initialDifference As Single

        'Find Ki register value closest to the target
        For n = 0 To 63
            binFirst = Int2Bin(n, 6)
            ValueFirst = Bin2Int(binFirst.Substring(0, 4), False)
            ValueFrac = Bin2Int(binFirst.Substring(4, 2), False)
            myNewValue = (4 + ValueFrac) * 2 ^ (ValueFirst - 21)    'Where Ki base 2 exponent is -21
            myNewValue = Math.Abs(myNewValue - KiTarget)

            'Initial Assignment so that you have an absolute value to check against
            If n = 0 Then
                initialDifference = myNewValue
            End If

            'Checks the last value against the current value
            If (myNewValue < initialDifference) Then
                initialDifference = myNewValue
                maxN = n
            End If
        Next n

        Return maxN

    End Function

    ''' <summary>
    ''' Finds the Kd code (bias 8) closest to the derivative gain implied by the zeros and the
    ''' current Kp; the raw code is returned, and the caller adds the phase offset.
    ''' </summary>
    Private Function PoleZero2Kd() As Integer

        Dim maxN As Single = 0.0!

        Dim Ts As Single = 0.0000000416666666666667!

        'Scale user inputs
        Dim zero1Radians As Single = nudZero1.Value * 1000
        Dim zero2Radians As Single = nudZero2.Value * 1000

        'Calculate A0 and A1
        Dim A0 As Single = 1 / (zero1Radians * zero2Radians)
        Dim A1 As Single = -A0 * (zero1Radians + zero2Radians)

        'Calculate Kp for reference
        Dim gain2 As String = UtilityModule.Int2Bin(ScaleDownKp(Convert.ToInt32(nudKp.Value), numberOfPhases), 6)
        Dim nudKpExponent As Single = Bin2Int(gain2.Substring(0, 4), False)
        Dim nudKpFraction As Single = Bin2Int(gain2.Substring(4, 2), False)
        Dim KpValue As Single = (4 + nudKpFraction) * 2 ^ (nudKpExponent - 11)

        'Target Kd value
        Dim gain3 As Single = -(A0 * KpValue) / (2 * Math.PI * A1)
        ' gain3 simplifies to Kp / (2π * (z1+z2)), and dividing by Ts gives the Kd target as a
        ' coefficient of the same kind CalculateKd decodes.
        Dim KdTarget As Single = gain3 / Ts

        Dim n As Integer = 0

        Dim binFirst As String
        Dim ValueFirst As Single
        Dim ValueFrac As Single
        Dim myNewValue As Single
        Dim initialDifference As Single

        'Find Kd register value closest to the target
        For n = 0 To 63
            binFirst = Int2Bin(n, 6)
            ValueFirst = Bin2Int(binFirst.Substring(0, 4), False)
            ValueFrac = Bin2Int(binFirst.Substring(4, 2), False)
            myNewValue = (4 + ValueFrac) * 2 ^ (ValueFirst - 8)    'Where Kd base 2 exponent is -8
            myNewValue = Math.Abs(myNewValue - KdTarget)

            'Initial Assignment so that you have an absolute value to check against
            If n = 0 Then
                initialDifference = myNewValue
            End If

            'Checks the last value against the current value
            If (myNewValue < initialDifference) Then
                initialDifference = myNewValue
                maxN = n
            End If
        Next n

        Return maxN

    End Function

    ''' <summary>
    ''' Inverts the cutoff formula in CalculateKpole1 to get the coefficient for the requested pole
    ''' frequency, then picks the closest of the 16 pole-1 codes.
    ''' </summary>
    Private Function PoleZero2Kpole1() As Integer

        Dim maxN As Single = 0.0!

        Dim polePrime1 As Single = nudPole1.Value * 1000

        ' Squaring lpf = c*F / (π*sqrt(4 - 4c - c²)) with F = 48,000,000 gives (F² + π²p²)c² +
        ' 4π²p²c - 4π²p² = 0, and 2.304E+15 is F².
        Dim B1 As Single = (2.304E+15 + (Math.PI ^ 2 * polePrime1 * polePrime1))
        Dim B2 As Single = 4 * Math.PI ^ 2 * polePrime1 * polePrime1
        Dim B3 As Single = -B2

        'Target Kpole1 value
        Dim kpoleTarget As Single = (-B2 + Math.Sqrt(B2 * B2 - 4 * B1 * B3)) / (2 * B1)

        Dim n As Integer = 0

        Dim binFirst As String
        Dim ValueFirst As Single
        Dim ValueFrac As Single
        Dim myNewValue As Single
        Dim initialDifference As Single

        'Find Kpole1 register value closest to the target
        For n = 0 To 15
            ' Four binary digits split two and two, which matches the divide-by-4 and remainder
            ' split used when the code is decoded.
            binFirst = Int2Bin(n, 4)
            ValueFirst = Bin2Int(binFirst.Substring(0, 2), False)
            ValueFrac = Bin2Int(binFirst.Substring(2, 2), False)
            myNewValue = (4 + ValueFrac) * 2 ^ (ValueFirst - 9)    'Where Kpole1 base 2 exponent is -9
            myNewValue = Math.Abs(myNewValue - kpoleTarget)

            'Initial Assignment so that you have an absolute value to check against
            If n = 0 Then
                initialDifference = myNewValue
            End If

            'Checks the last value against the current value
            If (myNewValue < initialDifference) Then
                initialDifference = myNewValue
                maxN = n
            End If
        Next n

        Return maxN

    End Function

    ''' <summary>
    ''' Same inversion as PoleZero2Kpole1, but for pole 2, with F = 24,000,000 and bias 8.
    ''' </summary>
    Private Function PoleZero2Kpole2() As Integer

        Dim maxN As Single = 0.0!

        Dim polePrime2 As Single = nudPole2.Value * 1000

        ' 5.76E+14 is 24,000,000 squared; because B3 = -B2, the discriminant is positive and the
        ' root taken is positive for any non-zero pole.
        Dim B1 As Single = (5.76E+14 + (Math.PI ^ 2 * polePrime2 * polePrime2))
        Dim B2 As Single = 4 * Math.PI ^ 2 * polePrime2 * polePrime2
        Dim B3 As Single = -B2

        'Target Kpole2 value
        Dim kpoleTarget As Single = (-B2 + Math.Sqrt(B2 * B2 - 4 * B1 * B3)) / (2 * B1)

        Dim n As Integer = 0

        Dim binFirst As String
        Dim ValueFirst As Single
        Dim ValueFrac As Single
        Dim myNewValue As Single
        Dim initialDifference As Single

        'Find Kpole2 register value closest to the target
        For n = 0 To 15
            binFirst = Int2Bin(n, 4)
            ValueFirst = Bin2Int(binFirst.Substring(0, 2), False)
            ValueFrac = Bin2Int(binFirst.Substring(2, 2), False)
            myNewValue = (4 + ValueFrac) * 2 ^ (ValueFirst - 8)    'Where Kpole2 base 2 exponent is -8
            myNewValue = Math.Abs(myNewValue - kpoleTarget)

            'Initial Assignment so that you have an absolute value to check against
            If n = 0 Then
                initialDifference = myNewValue
            End If

            'Checks the last value against the current value
            If (myNewValue < initialDifference) Then
                initialDifference = myNewValue
                maxN = n
            End If
        Next n

        Return maxN

    End Function

    ''' <summary>
    ''' Adds the Kp phase offset to a raw code for display; it is the inverse of ScaleDownKp for 1
    ''' to 8 phases and leaves the value unchanged otherwise.
    ''' </summary>
    Private Function ScaleUpKp(ByVal value As Integer) As Integer

        Select Case numberOfPhases
            Case 1
                value = value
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
    ''' Adds the Kd phase offset, the inverse of ScaleDownKd; for example, with 3 phases raw code 20
    ''' is shown as 26.
    ''' </summary>
    Private Function ScaleUpKd(ByVal value As Integer) As Integer

        Select Case numberOfPhases
            Case 1
                value = value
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
    ''' Adds the pole phase offset before decoding in Pid2Pole1 and Pid2Pole2, so the decoded code
    ''' stays within the 4-bit range.
    ''' </summary>
    Private Function ScaleUpKpole(ByVal value As Integer) As Integer

        Select Case numberOfPhases
            Case 1
                value = value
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
        ' The cap keeps the code at the 4-bit maximum, so with 8 phases an on-screen 12 decodes as
        ' 15, not 18.
        If value > 15 Then
            Return 15
        End If
        Return value

    End Function

    ''' <summary>
    ''' Removes the Kp phase offset from the on-screen value without clamping, so the result can be
    ''' negative when the control value is below the offset.
    ''' </summary>
    Private Function ScaleDownKp(ByVal value As Integer, ByVal numberOfPhases As Integer) As Integer

        Select Case numberOfPhases
            Case 1
                value = value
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
    ''' Removes the Kd phase offset without clamping; ModifyKd applies the same offsets but holds
    ''' the result at 0.
    ''' </summary>
    Private Function ScaleDownKd(ByVal value As Integer, ByVal numberOfPhases As Integer) As Integer

        Select Case numberOfPhases
            Case 1
                value = value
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
    ''' Removes the pole phase offset from a raw 4-bit code to get the on-screen value, with no
    ''' clamping at either end.
    ''' </summary>
    Private Function ScaleDownKpole(ByVal value As Integer, ByVal numberOfPhases As Integer) As Integer

        Select Case numberOfPhases
            Case 1
                value = value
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
    ''' Decodes the phase-adjusted Kp code with bias 11 and shows it as whole dB; for example, code
    ''' 32 gives 0.5, so the control reads -6.
    ''' </summary>
    Private Sub Pid2Gain()

        Dim ValueFirst As Single
        Dim ValueFrac As Single
        Dim KpValue As Single
        Dim gain As String = UtilityModule.Int2Bin(ScaleDownKp(Convert.ToInt32(nudKp.Value), numberOfPhases), 6)
        ValueFirst = Bin2Int(gain.Substring(0, 4), False)
        ValueFrac = Bin2Int(gain.Substring(4, 2), False)
        KpValue = (4 + ValueFrac) * 2 ^ (ValueFirst - 11)    'Where Kp base 2 exponent is -11
        SetValue(nudPoleZeroGain, Math.Round(20 * Math.Log10(KpValue)))

    End Sub

    ''' <summary>
    ''' Decodes Kp, Ki and Kd, then solves for the two zeros of the resulting second-order
    ''' numerator; it is the inverse of PoleZero2Ki and PoleZero2Kd.
    ''' </summary>
    Private Sub Pid2Zero()

        Dim ValueFirst As Single
        Dim ValueFrac As Single
        Dim KpValue As Single
        Dim kpBits As String
        Dim KiValue As Single
        Dim kiBits As String
        Dim KdValue As Single
        Dim kdBits As String

        'Get Kp Value
        kpBits = UtilityModule.Int2Bin(ScaleDownKp(Convert.ToInt32(nudKp.Value), numberOfPhases), 6)
        ValueFirst = Bin2Int(kpBits.Substring(0, 4), False)
        ValueFrac = Bin2Int(kpBits.Substring(4, 2), False)
        KpValue = (4 + ValueFrac) * 2 ^ (ValueFirst - 11)           'Where Kp base 2 exponent is -11

        'Get Ki Value
        kiBits = UtilityModule.Int2Bin(Convert.ToInt32(nudKi.Value), 6)
        ValueFirst = Bin2Int(kiBits.Substring(0, 4), False)
        ValueFrac = Bin2Int(kiBits.Substring(4, 2), False)
        KiValue = (4 + ValueFrac) * 2 ^ (ValueFirst - 21)           'Where Ki base 2 exponent is -21

        'Get Kd Value
        kdBits = UtilityModule.Int2Bin(ScaleDownKd(Convert.ToInt32(nudKd.Value), numberOfPhases), 6)
        ValueFirst = Bin2Int(kdBits.Substring(0, 4), False)
        ValueFrac = Bin2Int(kdBits.Substring(4, 2), False)
        KdValue = (4 + ValueFrac) * 2 ^ (ValueFirst - 8)           'Where Kd base 2 exponent is -8

        'Calculate Zeros from Pid Values
        Const Ts As Single = 0.0000000416666666666667!
        ' These mirror the targets used in PoleZero2Ki and PoleZero2Kd: A0 = Ts/Ki and A1 = Ts*Kd,
        ' with A2 and B1 forming B1*z² + A2*z + 1 = 0.
        Dim A0 As Single = Ts / KiValue
        Dim A1 As Single = Ts * KdValue
        Dim A2 As Single = -KpValue * A0 * 2 * Math.PI
        Dim B1 As Single = 4 * Math.PI ^ 2 * A0 * A1
        ' Taking the absolute value of the discriminant keeps both results real; when the zeros
        ' would be complex, the two values are built from its magnitude instead.
        Dim zeroPrime1 As Single = (-A2 - Math.Sqrt(Math.Abs(A2 * A2 - 4 * B1))) / (2 * B1)
        Dim zeroPrime2 As Single = (-A2 + Math.Sqrt(Math.Abs(A2 * A2 - 4 * B1))) / (2 * B1)

        ' If SetValue fails for a computed zero, for example one that is not a finite number or
        ' cannot be stored, the control is set to 1 instead.
        Try
            SetValue(nudZero1, Math.Round(zeroPrime1 / 1000))
        Catch ex As Exception
            SetValue(nudZero1, 1)
        End Try
        Try
            SetValue(nudZero2, Math.Round(zeroPrime2 / 1000))
        Catch ex As Exception
            SetValue(nudZero2, 1)
        End Try


    End Sub

    ''' <summary>
    ''' Recovers the pole-1 frequency from its code with the same formula as CalculateKpole1, but
    ''' takes the offset from ScaleUpKpole, which caps at 15.
    ''' </summary>
    Private Sub Pid2Pole1()

        'Get Kpole1 Value
        Dim value As Integer = ScaleUpKpole(Convert.ToInt32(nudKpole1.Value))
        Dim nudKpoleExponent As Single = Math.Floor(value / 4)
        Dim nudKpoleFraction As Single = value Mod 4
        Dim KpoleValueT As Single = (4 + nudKpoleFraction) * 2 ^ (nudKpoleExponent - 9)
        Dim scaleFactor As Single = 48000000
        'Calculate Poles from Kpole Values
        Dim polePrime1 As Single = (KpoleValueT * scaleFactor) / (Math.PI * (Math.Sqrt(4 - 4 * KpoleValueT - (KpoleValueT * KpoleValueT))))
        ' The frequency is shown in thousands and rounded to a whole number; if SetValue fails,
        ' the control falls back to 1.
        Try
            SetValue(nudPole1, Math.Round(polePrime1 / 1000))
        Catch ex As Exception
            SetValue(nudPole1, 1)
        End Try

    End Sub

    ''' <summary>
    ''' Pole-2 counterpart of Pid2Pole1, using bias 8 and a 24,000,000 scale factor.
    ''' </summary>
    Private Sub Pid2Pole2()
        'Get Kpole2 Value
        Dim value As Integer = ScaleUpKpole(Convert.ToInt32(nudKpole2.Value))
        Dim nudKpoleExponent As Single = Math.Floor(value / 4)
        Dim nudKpoleFraction As Single = value Mod 4
        Dim KpoleValue As Single = (4 + nudKpoleFraction) * 2 ^ (nudKpoleExponent - 8)
        Dim scaleFactor As Single = 24000000

        'Calculate Poles from Kpole Values
        Dim polePrime2 As Single = (KpoleValue * scaleFactor) / (Math.PI * (Math.Sqrt(4 - 4 * KpoleValue - (KpoleValue * KpoleValue))))
        Try
            SetValue(nudPole2, Math.Round(polePrime2 / 1000))
        Catch ex As Exception
            SetValue(nudPole2, 1)
        End Try

    End Sub

    ''' <summary>
    ''' Recomputes and redraws the Bode results from the current state without writing any
    ''' registers.
    ''' </summary>
    Private Sub btnBodePlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBodePlot.Click

        'Calculate Bode plot values
        bodeCrossoverFreq = -1
        bodePhaseMargin = -1
        bodeGainMargin = -1
        CalculateBodePhaseGain()
        picBodePlot.Invalidate()

        If bodeCrossoverFreq = -1 Then
            txtCrossOverFreq.Text = "---"
        Else
            txtCrossOverFreq.Text = Format(Math.Abs(bodeCrossoverFreq / 1000), "##0.0")
        End If
        If bodePhaseMargin = -1 Then
            txtPhaseMargin.Text = "N/A"
        Else
            txtPhaseMargin.Text = Format(bodePhaseMargin, "##0.0")
        End If
        If bodeGainMargin = -1 Then
            txtGainMargin.Text = "N/A"
        Else
            txtGainMargin.Text = Format(bodeGainMargin, "##0.0")
        End If

    End Sub


End Class
