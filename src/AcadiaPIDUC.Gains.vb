' Converts between the register codes held in the PID numeric controls and the compensator's gain,
' zero and pole frequencies, and keeps both views and the Bode readout in step. Each code is a
' small float: its upper bits are an exponent E and its low two bits a mantissa M, giving
' (4+M)·2^(E−k), where k depends on the gain. A gain change decodes the code, hands it to
' UpdateWordRegisterValue for the L0 or L1 register, refreshes the pole/zero controls, may write
' the register over I2C, and then recomputes the Bode plot and margins. The PoleZero2Pid button
' works in the other direction, searching every code for the nearest match. The Kp, Kd and pole
' codes shown in the controls are shifted by a phase-count offset, which the Modify, ScaleUp and
' ScaleDown helpers add or remove.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Public Class AcadiaPIDUC
    Inherits System.Windows.Forms.UserControl

#Region "Kp"

    ''' <summary>
    ''' Sets the Kp field from nudKp. Example: with 4 phases, a control value of 49 becomes code 45,
    ''' read as "101101". That gives E = 11 and M = 1, so Kp = 5·2^0 = 5.
    ''' </summary>
    Private Sub CalculateKp()

        'Calculates Kp

        Dim value As Int32
        Dim regValue As String
        Dim E As Single
        Dim M As Single


        ' The phase offset is removed first, and ModifyKp floors the result at zero, so the value
        ' passed to Int2Bin is never negative.
        value = ModifyKp(nudKp.Value, numberOfPhases)
        regValue = Int2Bin(value, 6)

        E = Bin2Int(regValue.Substring(0, 4), False)
        M = Bin2Int(regValue.Substring(4, 2), False)

        ' E covers 0..15 and M covers 0..3, so Kp ranges from 4·2^-11 (about 0.00195) up to 7·2^4
        ' = 112.
        Kp = (4 + M) * 2 ^ (E - 11)

    End Sub

#End Region

#Region "Ki"

    ''' <summary>
    ''' Runs only after the form has loaded and while btnBodePlot is not orange. The orange colour
    ''' marks a recalculation in progress, so value changes raised during that pass return at once
    ''' instead of nesting.
    ''' </summary>
    Private Sub nudKi_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKi.ValueChanged

        If formLoaded And btnBodePlot.BackColor <> Color.Orange Then

            btnBodePlot.BackColor = Color.Orange

            'Calculates Ki from nudKi
            CalculateKi()
            ' The label shows ki in decibels. Code 45 gives ki = 5·2^-10 ≈ 0.00488, which displays
            ' as -46.2 dB.
            lblKi.Text = Format(20 * Math.Log10(ki), "##0.0") & " dB"

            'Registers update
            If _loopNumber = 0 Then
                ' _loopNumber 0 selects the L0 register and any other value selects L1. The raw
                ' control value is passed here because Ki has no phase offset.
                UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_KI, nudKi.Value)
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_KI, nudKi.Value)
            End If

            ' Refreshes the gain, zero and pole controls from the new PID codes, so the pole/zero
            ' view follows this edit.
            CalculateGainZeroPole()

            'Writes regUpdateword if tuning is on
            If chkTuningOn.Checked Then
                ' The register is sent over I2C only when tuning is checked and the device's i2cOK
                ' equals 2. Otherwise the change is only stored through UpdateWordRegisterValue.
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    If _loopNumber = 0 Then
                        Call i2cWriteRegister(Acadia.L0_KI.Address)
                    Else
                        Call i2cWriteRegister(Acadia.L1_KI.Address)
                    End If
                End If
            End If

            ' -1 is the sentinel that the display code below checks. Resetting it before
            ' CalculateBodePhaseGain means an earlier plot's figures are never shown unless that
            ' call sets new ones.
            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1

            CalculateBodePhaseGain()
            picBodePlot.Invalidate()


            ' The crossover frequency is shown in thousands and as an absolute value. The margins
            ' show "N/A" when they are still -1.
            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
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

            ' Clearing the orange colour lets later ValueChanged events on nudKi and nudKd run
            ' again. If anything above throws, the button stays orange and both handlers keep
            ' returning early.
            btnBodePlot.BackColor = Color.White

        End If

    End Sub

    ''' <summary>
    ''' Ki uses no phase offset, so the control value is decoded directly with exponent bias 21.
    ''' </summary>
    Private Sub CalculateKi()

        'Calculates Ki

        Dim value As Int32
        Dim regValue As String
        Dim E As Single
        Dim M As Single

        value = nudKi.Value
        regValue = Int2Bin(value, 6)
        E = Bin2Int(regValue.Substring(0, 4), False)
        M = Bin2Int(regValue.Substring(4, 2), False)

        ' ki ranges from 4·2^-21 up to 7·2^-6.
        ki = (4 + M) * 2 ^ (E - 21)

    End Sub

#End Region

#Region "Kd"

    ''' <summary>
    ''' Mirrors nudKi_ValueChanged for Kd and shares the same orange-button guard. Any Kd or Ki edit
    ''' that is in progress blocks the other.
    ''' </summary>
    Private Sub nudKd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKd.ValueChanged

        If formLoaded And btnBodePlot.BackColor <> Color.Orange Then

            btnBodePlot.BackColor = Color.Orange

            'Calculates Kd from nudKd
            CalculateKd()
            ' Kd is decoded with bias 8 after the phase offset is removed. Code 45 gives Kd = 40,
            ' which displays as 32.0 dB.
            lblKd.Text = Format(20 * Math.Log10(Kd), "##0.0") & " dB"

            'Registers update
            If _loopNumber = 0 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_KD, nudKd.Value)
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_KD, nudKd.Value)
            End If

            CalculateGainZeroPole()

            'Writes regUpdateword if tuning is on
            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    If _loopNumber = 0 Then
                        Call i2cWriteRegister(Acadia.L0_KD.Address)
                    Else
                        Call i2cWriteRegister(Acadia.L1_KD.Address)
                    End If
                End If
            End If


            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1

            CalculateBodePhaseGain()
            picBodePlot.Invalidate()


            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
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

    ''' <summary>
    ''' Sets the Kd field from nudKd. With 2 phases, a control value of 4 becomes code 0, so Kd =
    ''' 4·2^-8 ≈ 0.0156.
    ''' </summary>
    Private Sub CalculateKd()

        'Calculates Kd 

        Dim value As Int32
        Dim regValue As String
        Dim E As Single
        Dim M As Single


        value = ModifyKd(nudKd.Value, numberOfPhases)
        regValue = Int2Bin(value, 6)
        E = Bin2Int(regValue.Substring(0, 4), False)
        M = Bin2Int(regValue.Substring(4, 2), False)

        Kd = (4 + M) * 2 ^ (E - 8)

    End Sub

#End Region

#Region "Kpole1"

    ''' <summary>
    ''' Runs whenever formLoaded is set, with no button-colour guard. Unlike the Ki and Kd handlers,
    ''' it also leaves btnBodePlot's colour unchanged.
    ''' </summary>
    Private Sub nudKpole1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKpole1.ValueChanged

        If formLoaded Then

            CalculateKpole1()
            ' lpf1 is shown in kilohertz with one decimal place.
            lblKpole1.Text = Format(lpf1 / 1000, "###0.0") & " KHz"

            'Registers update
            If _loopNumber = 0 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_KPOLE1, nudKpole1.Value)
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_KPOLE1, nudKpole1.Value)
            End If

            CalculateGainZeroPole()

            'Writes regUpdateword if tuning is on
            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    If _loopNumber = 0 Then
                        Call i2cWriteRegister(Acadia.L0_KPOLE1.Address)
                    Else
                        Call i2cWriteRegister(Acadia.L1_KPOLE1.Address)
                    End If
                End If
            End If

            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1

            CalculateBodePhaseGain()
            picBodePlot.Invalidate()


            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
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

#End Region

#Region "Calculate Kpole1"
    ''' <summary>
    ''' Pole codes are four-bit values. E = value \ 4 and M = value Mod 4, which splits the code the
    ''' same way as the two-character halves used in PoleZero2Kpole1.
    ''' </summary>
    Private Sub CalculateKpole1()

        'Calculates Kpole1 from nudKpole1



        Dim value As Int32
        Dim regValue As String
        Dim E As Single
        Dim M As Single


        ' ModifyKpoles adds the phase offset, so the effective code is larger than the control
        ' value. The result is not capped at 15 here.
        value = ModifyKpoles(nudKpole1.Value, numberOfPhases)

        regValue = Int2Bin(value, 4)
        E = Floor(value / 4)
        M = value Mod 4
        Dim alpha1 As Single = (4 + M) * 2 ^ (E - 9)

        ' Maps the filter coefficient alpha1 to a cutoff frequency using a 48,000,000 factor. Code
        ' 0 gives alpha1 = 4/512 ≈ 0.0078 and lpf1 ≈ 59.9 kHz. PoleZero2Kpole1 solves this same
        ' equation for alpha.
        lpf1 = alpha1 * 48000000 / (PI * (4 - 4 * alpha1 - alpha1 ^ 2) ^ 0.5)


    End Sub
#End Region

#Region "Kpole2"

    ''' <summary>
    ''' Same sequence as the Kpole1 handler, but for the second pole's register, decoding and label.
    ''' </summary>
    Private Sub nudKpole2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKpole2.ValueChanged

        If formLoaded Then

            CalculateKpole2()
            lblKpole2.Text = Format(lpf2 / 1000, "###0.0") & " KHz"

            'Registers update
            If _loopNumber = 0 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L0_KPOLE2, nudKpole2.Value)
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, Acadia.L1_KPOLE2, nudKpole2.Value)
            End If

            CalculateGainZeroPole()

            'Writes regUpdateword if tuning is on
            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    ' Only this handler turns the tuning checkbox text orange when it writes over
                    ' I2C.
                    chkTuningOn.ForeColor = Color.Orange
                    If _loopNumber = 0 Then
                        Call i2cWriteRegister(Acadia.L0_KPOLE2.Address)
                    Else
                        Call i2cWriteRegister(Acadia.L1_KPOLE2.Address)
                    End If
                End If
            End If

            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1

            CalculateBodePhaseGain()
            picBodePlot.Invalidate()


            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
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
    ''' Sets lpf2 using the second pole's constants: exponent bias 8 and a 24,000,000 factor.
    ''' </summary>
    Private Sub CalculateKpole2()

        'Calculates Kpole2 

        Dim value As Int32
        Dim regValue As String
        Dim E As Single
        Dim M As Single

        value = ModifyKpoles(nudKpole2.Value, numberOfPhases)

        regValue = Int2Bin(value, 4)
        E = Floor(value / 4)
        M = value Mod 4
        Dim alpha1 As Single = (4 + M) * 2 ^ (E - 8)

        ' Code 0 gives alpha1 = 4/256 ≈ 0.0156 and lpf2 ≈ 60.2 kHz.
        lpf2 = alpha1 * 24000000 / (PI * (4 - 4 * alpha1 - alpha1 ^ 2) ^ 0.5)

    End Sub
#End Region

#Region "ModifyKp"
    ''' <summary>
    ''' Converts a displayed Kp control value to the code that is actually decoded. The offset grows
    ''' with the phase count, for example 4 for 4 phases and 6 for 7 or 8. Any phase count outside
    ''' 1..8 leaves the value unchanged.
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

        ' Values below the offset decode as code 0, the smallest Kp.
        If nudKpValue < 0 Then
            nudKpValue = 0
        End If

        ModifyKp = nudKpValue

    End Function
#End Region

#Region "ModifyKd"
    ''' <summary>
    ''' Same as ModifyKp with Kd's larger offsets, which range from 4 for 2 phases up to 12 for 8.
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
        ' With 8 phases, any control value up to 12 decodes as code 0.
        If nudKdValue < 0 Then
            nudKdValue = 0
        End If

        ModifyKd = nudKdValue

    End Function
#End Region

#Region "ModifyKpoles"
    ''' <summary>
    ''' Unlike the Kp and Kd helpers, this adds the offset instead of subtracting it. The effective
    ''' pole code is therefore the control value plus the offset, with no upper limit.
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

        ModifyKpoles = nudKpolesValue

    End Function
#End Region

#Region "PoleZero2Pid Conversion"

    Private Sub btnPoleZero2Pid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPoleZero2Pid.Click

        ' Any exception is reported, and the controls already set keep their new values.
        Try
            ' Kp is set before the Ki and Kd searches because PoleZero2Ki and PoleZero2Kd decode Kp
            ' from nudKp.Value. The Kp and Kd searches work on decoded codes, so the phase offset is
            ' added back here. The pole searches get it subtracted instead. Ki has no phase offset.
            ' Setting Kp recomputes the zero and pole controls, so the pole targets are searched
            ' first and the zero targets are put back for the Ki and Kd searches.
            Dim kpole1Code As Integer = ScaleDownKpole(PoleZero2Kpole1(), numberOfPhases)
            Dim kpole2Code As Integer = ScaleDownKpole(PoleZero2Kpole2(), numberOfPhases)
            Dim zero1 As Decimal = nudZero1.Value
            Dim zero2 As Decimal = nudZero2.Value
            SetValue(nudKp, ScaleUpKp(PoleZero2Kp()))
            nudZero1.Value = zero1
            nudZero2.Value = zero2
            Dim kiCode As Integer = PoleZero2Ki()
            Dim kdCode As Integer = ScaleUpKd(PoleZero2Kd())
            SetValue(nudKi, kiCode)
            SetValue(nudKd, kdCode)
            SetValue(nudKpole1, kpole1Code)
            SetValue(nudKpole2, kpole2Code)

            ' The sentinels are reset again because the SetValue calls above may or may not have
            ' run the per-control recalculations, and this pass must show only freshly computed
            ' figures.
            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1

            CalculateBodePhaseGain()
            picBodePlot.Invalidate()

            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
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
            ' Any failure in the conversion only produces a message box. Controls already set by
            ' SetValue keep their new values.
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Recomputes all four pole/zero views from the current PID codes. Pid2Zero reads nudKp, nudKi
    ''' and nudKd together, so it must run after every code it depends on is set.
    ''' </summary>
    Private Sub CalculateGainZeroPole()

        'CALCULATE CONTROLLER GAIN AND ZEROS AND POLES
        Call Pid2Gain()
        Call Pid2Zero()
        Call Pid2Pole1()
        Call Pid2Pole2()

    End Sub

    ''' <summary>
    ''' Scans all 64 six-bit codes for the Kp nearest to the gain target and returns that code
    ''' without any phase offset.
    ''' </summary>
    Private Function PoleZero2Kp() As Integer

        Dim Ko As Single
        Dim KpGD As Single
        Dim E As Single
        Dim M As Single
        Dim cost As Single
        Dim x2 As Integer
        Dim mincost2 As Single
        Dim minx2 As Single

        Dim binNumber As String

        ' Converts the decibel target to a linear value. For example, 14 dB becomes about 5.01.
        Ko = 10 ^ (nudPoleZeroGain.Value / 20)
        minx2 = 0
        For x2 = 0 To 63
            binNumber = Int2Bin(x2, 6)
            E = Bin2Int(binNumber.Substring(0, 4), False)
            M = Bin2Int(binNumber.Substring(4, 2), False)
            KpGD = (4 + M) * 2 ^ (E - 11)
            cost = Abs(KpGD - Ko)

            ' The first code seeds the minimum cost. Because the comparison below is strict, a tie
            ' keeps the lower code.
            If x2 = 0 Then
                mincost2 = cost
            End If
            If cost < mincost2 Then
                mincost2 = cost
                minx2 = x2
            End If
        Next x2

        ' For a 14 dB target, the nearest value is 5 at code 45 (E = 11, M = 1). Codes with E = 10
        ' reach at most 3.5, and 4 or 6 are farther from 5.01.
        Return minx2

    End Function

    ''' <summary>
    ''' Finds the ki code that places the zeros at nudZero1 and nudZero2, given the current Kp. It
    ''' inverts Pid2Zero, whose zeros are the roots of d·w² + b·w + 1 = 0.
    ''' </summary>
    Private Function PoleZero2Ki() As Integer


        Dim Ta As Single
        Dim Kia As Single
        Dim w1 As Single
        Dim w2 As Single
        Dim w0 As Single
        Dim b As Single
        Dim a As Single
        Dim c As Single
        Dim c0 As Single
        Dim x1 As Integer
        Dim mincost1 As Single
        Dim minx1 As Single

        Dim binNumber As String
        Dim E As Single
        Dim M As Single
        Dim Kp As Single

        Ta = 1 / 24000000!
        Kia = Ta

        w1 = nudZero1.Value * 1000
        w2 = nudZero2.Value * 1000
        ' w0 is the product 1/(w1·w2), which plays the role of Pid2Zero's d. In the next line, b =
        ' -w0·(w1+w2) follows from the sum of the roots being -b/d.
        w0 = 1 / (w1 * w2)

        b = -w0 * (w1 + w2)
        ' Removes nudKp's phase offset so that Kp matches Pid2Gain. The button handler sets nudKp
        ' before calling this.
        binNumber = Int2Bin(ScaleDownKp(nudKp.Value, numberOfPhases), 6)
        E = Bin2Int(binNumber.Substring(0, 4), False)
        M = Bin2Int(binNumber.Substring(4, 2), False)
        Kp = (4 + M) * 2 ^ (E - 11)
        ' In Pid2Zero, b = -Kp·c·2π with c = Ta/ki. Solving for that c gives this a.
        a = -b / (Kp * 2 * PI)

        ' Since Pid2Zero's c equals Ta/ki, ki = Ta/a. That value is the target compared with each
        ' code below.
        c = Kia / a
        minx1 = 0
        For x1 = 0 To 63
            binNumber = Int2Bin(x1, 6)
            E = Bin2Int(binNumber.Substring(0, 4), False)
            M = Bin2Int(binNumber.Substring(4, 2), False)

            ' Decodes candidate x1 with the same bias 21 that CalculateKi uses, so the chosen code
            ' reproduces ki.
            c0 = (4 + M) * 2 ^ (E - 21)

            c0 = Abs(c0 - c)

            If x1 = 0 Then
                mincost1 = c0
            End If

            If c0 < mincost1 Then
                mincost1 = c0
                minx1 = x1
            End If
        Next x1

        Return minx1

    End Function

    ''' <summary>
    ''' Finds the kd code for the requested zeros. It follows PoleZero2Ki's setup but solves
    ''' Pid2Zero's d = (2π)²·c·(Ta·kd) for kd.
    ''' </summary>
    Private Function PoleZero2Kd() As Integer

        Dim Ta As Single
        Dim Kia As Single
        Dim w1 As Single
        Dim w2 As Single
        Dim w0 As Single
        Dim b As Single
        Dim a As Single
        Dim d As Single
        Dim d0 As Single
        Dim x1 As Integer
        Dim mincost1 As Single
        Dim minx1 As Single

        Dim binNumber As String
        Dim E As Single
        Dim M As Single
        Dim Kp As Single

        Ta = 1 / 24000000!
        Kia = Ta

        w1 = nudZero1.Value * 1000
        w2 = nudZero2.Value * 1000
        w0 = 1 / (w1 * w2)

        b = -w0 * (w1 + w2)
        binNumber = Int2Bin(ScaleDownKp(nudKp.Value, numberOfPhases), 6)
        E = Bin2Int(binNumber.Substring(0, 4), False)
        M = Bin2Int(binNumber.Substring(4, 2), False)
        Kp = (4 + M) * 2 ^ (E - 11)
        ' Substituting c = -b/(2π·Kp) into d = w0 gives the product Ta·kd.
        a = -(w0 * Kp) / (2 * PI * b)

        ' Dividing by Ta gives the target kd. The result is a decoded code, and the button handler
        ' adds Kd's phase offset back with ScaleUpKd.
        d = a / Kia
        minx1 = 0
        For x1 = 0 To 63
            binNumber = Int2Bin(x1, 6)
            E = Bin2Int(binNumber.Substring(0, 4), False)
            M = Bin2Int(binNumber.Substring(4, 2), False)

            d0 = (4 + M) * 2 ^ (E - 8)

            d0 = Abs(d0 - d)

            If x1 = 0 Then
                mincost1 = d0
            End If

            If d0 < mincost1 Then
                mincost1 = d0
                minx1 = x1
            End If
        Next x1

        Return minx1

    End Function

    ''' <summary>
    ''' Inverts the formula in CalculateKpole1 and Pid2Pole1. It finds the filter coefficient for
    ''' nudPole1 and then the nearest of the 16 four-bit codes.
    ''' </summary>
    Private Function PoleZero2Kpole1() As Integer

        Dim fpHz As Single

        Dim kn1 As Single
        Dim kd1 As Single
        Dim kd11 As Single
        Dim kd12 As Single

        Dim z1 As Integer
        Dim mincost1 As Single
        Dim minz1 As Single

        Dim E As Single
        Dim M As Single
        Dim binNumber As String
        Dim filCoef As Single

        fpHz = nudPole1.Value * 1000

        ' Squaring lpf = α·48e6/(π·sqrt(4−4α−α²)) and rearranging gives kn1·α² + kd1·α − kd1 = 0,
        ' with these coefficients.
        kn1 = (48000000 ^ 2) + ((PI ^ 2) * fpHz * fpHz)
        kd1 = 4 * (PI ^ 2) * fpHz * fpHz
        kd11 = (-1 * kd1)
        ' This is the positive root of that quadratic. For 60 kHz, it gives α ≈ 0.00782, and code
        ' 0 (α = 0.0078125) is the closest.
        kd12 = (-kd1 + Sqrt((kd1 * kd1) - (4 * kn1 * kd11))) / (2 * kn1)
        minz1 = 0

        For z1 = 0 To 15

            binNumber = Int2Bin(z1, 4)
            ' The first two characters form E (0..3) and the last two form M, which matches
            ' Floor(value / 4) and value Mod 4 in CalculateKpole1.
            E = Bin2Int(binNumber.Substring(0, 2), False)
            M = Bin2Int(binNumber.Substring(2, 2), False)
            filCoef = (4 + M) * 2 ^ (E - 9)
            filCoef = Abs(filCoef - kd12)

            If z1 = 0 Then
                mincost1 = filCoef
            End If

            If filCoef < mincost1 Then
                mincost1 = filCoef
                minz1 = z1
            End If
        Next z1

        Return minz1

    End Function

    ''' <summary>
    ''' Same search as PoleZero2Kpole1, using the second pole's 24,000,000 factor and exponent bias
    ''' 8.
    ''' </summary>
    Private Function PoleZero2Kpole2() As Integer

        Dim fpHz As Single

        Dim kn2 As Single
        Dim kd2 As Single
        Dim kd21 As Single
        Dim kd22 As Single

        Dim z1 As Integer
        Dim mincost1 As Single
        Dim minz1 As Single

        Dim E As Single
        Dim M As Single
        Dim binNumber As String
        Dim filCoef As Single

        fpHz = nudPole2.Value * 1000

        ' Same quadratic with the second pole's factor. Its positive root is the α that lpf2's
        ' formula maps back to nudPole2.
        kn2 = (24000000 ^ 2) + ((PI ^ 2) * fpHz * fpHz)
        kd2 = 4 * (PI ^ 2) * fpHz * fpHz
        kd21 = (-1 * kd2)
        kd22 = (-kd2 + Sqrt((kd2 * kd2) - (4 * kn2 * kd21))) / (2 * kn2)
        minz1 = 0

        For z1 = 0 To 15

            binNumber = Int2Bin(z1, 4)
            E = Bin2Int(binNumber.Substring(0, 2), False)
            M = Bin2Int(binNumber.Substring(2, 2), False)
            filCoef = (4 + M) * 2 ^ (E - 8)
            filCoef = Abs(filCoef - kd22)

            If z1 = 0 Then
                mincost1 = filCoef
            End If
            If filCoef < mincost1 Then
                mincost1 = filCoef
                minz1 = z1
            End If
        Next z1

        Return minz1

    End Function

    ''' <summary>
    ''' Adds Kp's phase offset back onto a decoded code, using the same offsets as ModifyKp, so the
    ''' code can be shown in nudKp.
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
                ' For 5 and 7 phases these offsets (5 and 6) match ScaleDownKp and ModifyKp
                ' (5 and 6), so scaling down and back up returns the starting code.
                value = value + 5
            Case 6
                value = value + 5
            Case 7
                value = value + 6
            Case 8
                value = value + 6
        End Select

        ScaleUpKp = value

    End Function

    ''' <summary>
    ''' Adds Kd's phase offset back, using the same offsets as ModifyKd and ScaleDownKd. With 8
    ''' phases, code 0 becomes 12.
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

        ScaleUpKd = value

    End Function

    ''' <summary>
    ''' Applies the same offsets as ModifyKpoles, then caps the result at 15, the largest four-bit
    ''' pole code.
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

        ' With 8 phases, a control value of 12 would become 18 and is capped at 15.
        ScaleUpKpole = If(value > 15, 15, value)

    End Function

    ''' <summary>
    ''' Uses the same offsets as ModifyKp but has no lower bound, so the result is negative when the
    ''' control value is below the offset.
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

        ScaleDownKp = value

    End Function

    ''' <summary>
    ''' Uses the same offsets as ModifyKd, again with no lower bound.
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

        ScaleDownKd = value

    End Function

    ''' <summary>
    ''' Converts a decoded pole code found by the search back to a control value by removing the
    ''' pole offset.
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

        ScaleDownKpole = value

    End Function

#End Region

#Region "PID2PoleZero Conversion"

    ''' <summary>
    ''' Shows the current Kp in nudPoleZeroGain as a whole number of decibels. Kp = 5 gives
    ''' Round(13.98) = 14.
    ''' </summary>
    Private Sub Pid2Gain()

        Dim binNumber As String
        Dim E As Single
        Dim M As Single
        Dim Kp As Single

        binNumber = Int2Bin(ScaleDownKp(nudKp.Value, numberOfPhases), 6)
        E = Bin2Int(binNumber.Substring(0, 4), False)
        M = Bin2Int(binNumber.Substring(4, 2), False)
        Kp = (4 + M) * 2 ^ (E - 11)

        ' Rounding to a whole decibel means PoleZero2Kp may return a different code from the one
        ' that produced this value.
        SetValue(nudPoleZeroGain, Round(20 * Math.Log10(Kp)))

    End Sub

    ''' <summary>
    ''' Computes the two zero frequencies from all three PID codes. They are the roots of d·w² + b·w
    ''' + 1 = 0, so their product is 1/d and their sum is -b/d. The results go into the zero
    ''' controls in thousands.
    ''' </summary>
    Private Sub Pid2Zero()

        Dim Ta As Single
        Dim Kia As Single
        Dim binNumber As String
        Dim E As Single
        Dim M As Single
        Dim Kp As Single
        Dim ki As Single
        Dim kd As Single
        Dim a As Single
        Dim c As Single
        Dim d As Single
        Dim b As Single
        Dim wz1 As Single
        Dim wz2 As Single

        binNumber = Int2Bin(ScaleDownKp(nudKp.Value, numberOfPhases), 6)
        E = Bin2Int(binNumber.Substring(0, 4), False)
        M = Bin2Int(binNumber.Substring(4, 2), False)
        Kp = (4 + M) * 2 ^ (E - 11)

        binNumber = Int2Bin(nudKi.Value, 6)
        E = Bin2Int(binNumber.Substring(0, 4), False)
        M = Bin2Int(binNumber.Substring(4, 2), False)
        ki = (4 + M) * 2 ^ (E - 21)

        binNumber = Int2Bin(ScaleDownKd(nudKd.Value, numberOfPhases), 6)
        E = Bin2Int(binNumber.Substring(0, 4), False)
        M = Bin2Int(binNumber.Substring(4, 2), False)
        kd = (4 + M) * 2 ^ (E - 8)

        Ta = 1 / 24000000!
        Kia = Ta

        ' Each coefficient scales the decoded gains by Ta = 1/24,000,000. PoleZero2Ki and
        ' PoleZero2Kd invert these relations.
        c = Kia / ki
        a = Kia * kd
        d = (2 * PI) ^ 2 * c * a
        b = (-Kp * c) * 2 * PI
        ' Taking Abs of the discriminant keeps Sqrt real. When the two roots would be complex, the
        ' two results are -b/(2d) plus and minus sqrt(|b² − 4d|)/(2d).
        wz1 = (-b - Sqrt(Abs((b * b) - 4 * d))) / (2 * d)
        wz2 = (-b + Sqrt(Abs((b * b) - 4 * d))) / (2 * d)

        ' If SetValue throws for either zero, that control is set to 1 instead. Each zero is
        ' handled on its own.
        Try
            SetValue(nudZero1, Round(wz1 / 1000))
        Catch ex As Exception
            SetValue(nudZero1, 1)
        End Try

        Try
            SetValue(nudZero2, Round(wz2 / 1000))
        Catch ex As Exception
            SetValue(nudZero2, 1)
        End Try

    End Sub

    ''' <summary>
    ''' Shows the first pole's cutoff in nudPole1, rounded to thousands, using the same formula as
    ''' CalculateKpole1. Code 0 gives about 59.9 kHz, which displays as 60.
    ''' </summary>
    Private Sub Pid2Pole1()

        Dim E As Single
        Dim M As Single
        Dim fp1Hz As Single
        Dim fp1 As Single
        Dim finalValue As Integer

        ' ScaleUpKpole caps the code at 15, so this value can differ from the one CalculateKpole1
        ' uses for large offsets.
        finalValue = ScaleUpKpole(nudKpole1.Value)

        E = Floor(finalValue / 4)
        M = finalValue Mod 4
        fp1 = (4 + M) * 2 ^ (E - 9)

        ' If 4 − 4·fp1 − fp1² is not positive, the division does not give a finite frequency, and
        ' the Try below falls back to 1 when SetValue throws.
        fp1Hz = 48000000 * fp1 / (PI * Sqrt(4 - 4 * fp1 - fp1 * fp1))

        Try
            SetValue(nudPole1, Round(fp1Hz / 1000))
        Catch ex As Exception
            SetValue(nudPole1, 1)
        End Try

    End Sub

    ''' <summary>
    ''' Same steps as Pid2Pole1, using the second pole's bias and factor. Code 0 gives about 60.2
    ''' kHz.
    ''' </summary>
    Private Sub Pid2Pole2()

        Dim E As Single
        Dim M As Single
        Dim fp2Hz As Single
        Dim fp2 As Single
        Dim finalValue As Integer

        ' Uses the same capped, offset code as Pid2Pole1, read from nudKpole2.
        finalValue = ScaleUpKpole(nudKpole2.Value)

        E = Floor(finalValue / 4)
        M = finalValue Mod 4
        fp2 = (4 + M) * 2 ^ (E - 8)

        fp2Hz = 24000000 * fp2 / (PI * Sqrt(4 - 4 * fp2 - fp2 * fp2))

        Try
            SetValue(nudPole2, Round(fp2Hz / 1000))
        Catch ex As Exception
            SetValue(nudPole2, 1)
        End Try

    End Sub

#End Region

End Class
