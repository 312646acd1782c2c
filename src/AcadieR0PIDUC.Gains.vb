' Maps the PID tuning controls to and from a pole/zero view of the same loop compensator. Each PID
' code is a small integer: six bits for Kp, Ki and Kd, four bits for each pole. It decodes to a
' value of the form (4 + mantissa) * 2^(exponent - offset). When a code control changes, its
' handler stores the code for loop 0 or loop 1 and refreshes the gain, zero and pole controls.
' When tuning is on and the device status is 2, it also writes the register, then recomputes the
' Bode plot and its margin readouts. The pole/zero button goes the other way, searching every code
' for the one nearest each target.
Imports ElviNex.UtilityModule
Imports ElviNex.UsbCommandModule

Partial Public Class AcadieR0PIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Reacts to a new Ki code. The orange back colour of the Bode button marks this update as
    ''' running, and a change arriving while it is orange is skipped. That covers Ki and Kd changes
    ''' raised by controls set during the refresh below.
    ''' </summary>
    Private Sub nudKi_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKi.ValueChanged
        If formLoaded And btnBodePlot.BackColor <> Color.Orange Then
            btnBodePlot.BackColor = Color.Orange
            CalculateKi()
            ' Shows the decoded Ki in decibels. For example, exponent 9 and mantissa 1 give 5 *
            ' 2^-12 ≈ 0.00122, shown as -58.3 dB.
            lblKi.Text = Format(20 * Math.Log10(ki), "##0.0") & " dB"

            ' Loop number 0 selects the L0 registers, and any other value selects L1. The register
            ' value is stored first; the device write further down receives only the address.
            If _loopNumber = 0 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_KI, nudKi.Value)
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_KI, nudKi.Value)
            End If

            CalculateGainZeroPole()

            ' The device is written only while live tuning is checked and its i2cOK status is
            ' exactly 2. Otherwise only the stored register value changes.
            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    If _loopNumber = 0 Then
                        i2cWriteRegister(AcadieR0RegisterList.AcadieR0.L0_KI.Address)
                    Else
                        i2cWriteRegister(AcadieR0RegisterList.AcadieR0.L1_KI.Address)
                    End If
                End If
            End If

            ' The three results are reset to -1 before recalculating. Anything the calculation
            ' leaves at -1 then shows as "---" or "N/A" rather than an earlier result.
            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1

            CalculateBodePhaseGain()
            picBodePlot.Invalidate()

            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                ' The crossover is shown divided by 1000. Abs drops its sign; the margins keep
                ' theirs.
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

            ' White clears the busy mark, so the next Ki or Kd change is handled again.
            btnBodePlot.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Decodes the raw Ki code without any phase offset. The first four binary characters are the
    ''' exponent M and the last two are the mantissa x. The result goes into the shared ki field,
    ''' and the Ki handler reads that field for its label.
    ''' </summary>
    Private Sub CalculateKi()
        Dim n As Integer = nudKi.Value
        Dim BinaryString As String = Int2Bin(n, 6)
        Dim M As Single = Bin2Int(BinaryString.Substring(0, 4), False)
        Dim x As Single = Bin2Int(BinaryString.Substring(4, 2), False)
        ki = (4 + x) * 2 ^ (M - 21)
    End Sub

    ''' <summary>
    ''' Reacts to a new Kd code. It follows the same steps and the same orange busy guard as the Ki
    ''' handler, with the L0_KD or L1_KD register.
    ''' </summary>
    Private Sub nudKd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKd.ValueChanged
        If formLoaded And btnBodePlot.BackColor <> Color.Orange Then
            btnBodePlot.BackColor = Color.Orange
            CalculateKd()
            ' Kd is the field set by CalculateKd just above. For example, exponent 8 and mantissa
            ' 0 decode to 4, shown as 12.0 dB.
            lblKd.Text = Format(20 * Math.Log10(Kd), "##0.0") & " dB"

            If _loopNumber = 0 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_KD, nudKd.Value)
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_KD, nudKd.Value)
            End If

            CalculateGainZeroPole()

            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    If _loopNumber = 0 Then
                        i2cWriteRegister(AcadieR0RegisterList.AcadieR0.L0_KD.Address)
                    Else
                        i2cWriteRegister(AcadieR0RegisterList.AcadieR0.L1_KD.Address)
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

    ''' <summary>
    ''' Decodes Kd with offset 8 after ModifyKd removes the per-phase offset. With 4 phases a
    ''' control value of 40 becomes code 32, and any result below zero becomes code 0.
    ''' </summary>
    Private Sub CalculateKd()
        Dim n As Integer = ModifyKd(nudKd.Value, numberOfPhases)
        Dim BinaryString As String = Int2Bin(n, 6)
        Dim M As Single = Bin2Int(BinaryString.Substring(0, 4), False)
        Dim x As Single = Bin2Int(BinaryString.Substring(4, 2), False)
        Kd = (4 + x) * 2 ^ (M - 8)
    End Sub

    ''' <summary>
    ''' Reacts to a new first-pole code. Unlike the Ki and Kd handlers, it does not check or set the
    ''' orange busy mark on the Bode button.
    ''' </summary>
    Private Sub nudKpole1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKpole1.ValueChanged
        If formLoaded Then
            CalculateKpole1()
            ' The cut-off computed into lpf1 is shown in kilohertz with one decimal place.
            lblKpole1.Text = Format(lpf1 / 1000, "###0.0") & " KHz"

            If _loopNumber = 0 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_KPOLE1, nudKpole1.Value)
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_KPOLE1, nudKpole1.Value)
            End If

            CalculateGainZeroPole()

            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    If _loopNumber = 0 Then
                        i2cWriteRegister(AcadieR0RegisterList.AcadieR0.L0_KPOLE1.Address)
                    Else
                        i2cWriteRegister(AcadieR0RegisterList.AcadieR0.L1_KPOLE1.Address)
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
    ''' Converts the pole code into the cut-off frequency lpf1. ModifyKpoles adds the phase offset
    ''' with no upper cap. Floor(n / 4) and n Mod 4 split the code the same way as the 2+2 binary
    ''' split in PoleZero2Kpole1.
    ''' </summary>
    Private Sub CalculateKpole1()
        Dim n As Integer = ModifyKpoles(nudKpole1.Value, numberOfPhases)
        Dim BinaryString As String = Int2Bin(n, 4)
        Dim M As Single = Math.Floor(n / 4)
        Dim x As Single = n Mod 4
        Dim Alpha As Single = (4 + x) * 2 ^ (M - 9)
        ' For code 0 with one phase, Alpha = 4 * 2^-9 = 0.0078125. This gives 0.0078125 * 48e6 /
        ' (π * 1.99216) ≈ 59,918 Hz, shown as 59.9 KHz.
        lpf1 = Alpha * 48000000 / (Math.PI * (4 - 4 * Alpha - Alpha ^ 2) ^ 0.5)
    End Sub

    ''' <summary>
    ''' Reacts to a new second-pole code in the same way as the first-pole handler. It uses the
    ''' L0_KPOLE2 or L1_KPOLE2 register, and it also colours the tuning checkbox text orange before
    ''' writing.
    ''' </summary>
    Private Sub nudKpole2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKpole2.ValueChanged
        If formLoaded Then
            CalculateKpole2()
            lblKpole2.Text = Format(lpf2 / 1000, "###0.0") & " KHz"

            If _loopNumber = 0 Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L0_KPOLE2, nudKpole2.Value)
            Else
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.L1_KPOLE2, nudKpole2.Value)
            End If

            CalculateGainZeroPole()

            If chkTuningOn.Checked Then
                If Device(SelectedDeviceIndex).i2cOK = 2 Then
                    chkTuningOn.ForeColor = Color.Orange
                    If _loopNumber = 0 Then
                        i2cWriteRegister(AcadieR0RegisterList.AcadieR0.L0_KPOLE2.Address)
                    Else
                        i2cWriteRegister(AcadieR0RegisterList.AcadieR0.L1_KPOLE2.Address)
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
    ''' Works like CalculateKpole1 but with exponent offset 8 and 24 MHz. For code 0, Alpha = 4 *
    ''' 2^-8 = 0.015625, so lpf2 ≈ 375,000 / (π * 1.98425) ≈ 60,157 Hz, shown as 60.2 KHz.
    ''' </summary>
    Private Sub CalculateKpole2()
        Dim n As Integer = ModifyKpoles(nudKpole2.Value, numberOfPhases)
        Dim BinaryString As String = Int2Bin(n, 4)
        Dim M As Single = Math.Floor(n / 4)
        Dim x As Single = n Mod 4
        Dim Alpha As Single = (4 + x) * 2 ^ (M - 8)
        lpf2 = Alpha * 24000000 / (Math.PI * (4 - 4 * Alpha - Alpha ^ 2) ^ 0.5)
    End Sub

    ''' <summary>
    ''' Removes the per-phase Kp offset. The offsets are 0, 2, 3, 4, 5, 5, 6 and 6 for 1 to 8
    ''' phases, and any other phase count leaves the value as it is. Results below zero are clamped
    ''' to 0.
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
        'Check for out of bounds cases
        If nudKpValue < 0 Then
            nudKpValue = 0
        End If
        Return nudKpValue
    End Function

    ''' <summary>
    ''' Removes the per-phase Kd offset. The offsets are 0, 4, 6, 8, 9, 10, 11 and 12 for 1 to 8
    ''' phases, with a clamp at 0. ScaleDownKd applies the same offsets without the clamp.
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
        'Check for out of bounds cases
        If nudKdValue < 0 Then
            nudKdValue = 0
        End If
        Return nudKdValue
    End Function

    ''' <summary>
    ''' Adds the per-phase pole offset with no upper bound. ScaleUpKpole applies the same table but
    ''' caps the result at 15, so the label and the pole control can decode different codes once the
    ''' sum passes 15.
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
    ''' Converts the gain, zero and pole targets into PID codes. The order matters: nudKp is set
    ''' first because PoleZero2Ki and PoleZero2Kd decode the current nudKp value. Ki gets no phase
    ''' adjustment. Kp and Kd have their phase offsets added back, and the pole offsets are
    ''' subtracted.
    ''' </summary>
    Private Sub btnPoleZero2Pid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPoleZero2Pid.Click
        Try
            SetValue(nudKp, ScaleUpKp(PoleZero2Kp()))
            SetValue(nudKi, PoleZero2Ki())
            SetValue(nudKd, ScaleUpKd(PoleZero2Kd()))
            ' The pole searches return raw four-bit codes. Subtracting the offset undoes the
            ' addition made when a pole control is decoded.
            SetValue(nudKpole1, ScaleDownKpole(PoleZero2Kpole1(), numberOfPhases))
            SetValue(nudKpole2, ScaleDownKpole(PoleZero2Kpole2(), numberOfPhases))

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
            ' On any failure in the conversion or the Bode update, the readouts fall back to their
            ' placeholders and the exception message is shown.
            txtCrossOverFreq.Text = "---"
            txtPhaseMargin.Text = "N/A"
            txtGainMargin.Text = "N/A"
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the pole/zero controls from the current PID codes. The zero step needs Kp, Ki and
    ''' Kd together, while the gain and each pole need only their own code.
    ''' </summary>
    Private Sub CalculateGainZeroPole()
        Pid2Gain()
        Pid2Zero()
        Pid2Pole1()
        Pid2Pole2()
    End Sub

    ''' <summary>
    ''' Finds the six-bit code whose Kp value, (4 + x) * 2^(M - 11), is nearest to the target gain
    ''' in linear units. For example, 0 dB is a gain of 1, which exponent 9 and mantissa 0 match
    ''' exactly.
    ''' </summary>
    Private Function PoleZero2Kp() As Integer
        Dim DesiredGain As Single = 10 ^ (nudPoleZeroGain.Value / 20)
        Dim Alpha1 As Single
        Dim Exp1 As Single
        Dim CurrentOutput As Single
        Dim ClosestOutput As Single = 0
        Dim Output As Single
        For i = 0 To 63
            Dim BinaryString As String = Int2Bin(i, 6)
            Alpha1 = Bin2Int(BinaryString.Substring(0, 4), False)
            Exp1 = Bin2Int(BinaryString.Substring(4, 2), False)
            CurrentOutput = (4 + Exp1) * 2 ^ (Alpha1 - 11)
            CurrentOutput = Math.Abs(CurrentOutput - DesiredGain)
            ' The first candidate seeds the best distance. Only a strictly smaller distance
            ' replaces it, so ties keep the lowest code, and code 0 is returned if nothing beats
            ' the first candidate.
            If i = 0 Then
                Output = CurrentOutput
            End If
            If CurrentOutput < Output Then
                Output = CurrentOutput
                ClosestOutput = i
            End If
        Next
        Return ClosestOutput
    End Function

    ''' <summary>
    ''' Chooses the Ki code that places the two zeros given in kHz, for the Kp currently decoded
    ''' from nudKp.
    ''' </summary>
    Private Function PoleZero2Ki() As Integer
        Dim DesiredKi As Single
        Dim TsTimes256 As Single
        Dim Zero1InHz As Single
        Dim Zero2InHz As Single
        Dim BT As Single
        Dim Az As Single
        Dim Kp As Single
        Dim Ki As Single
        Dim CandidateKi As Single
        Dim ClosestKi As Single
        Dim KiSelected As Single = 0

        TsTimes256 = 0.000000041666667
        Zero1InHz = nudZero1.Value * 1000
        Zero2InHz = nudZero2.Value * 1000

        ' With zeros z1 and z2, BT = 1 / (z1 * z2) and Az = -(1/z1 + 1/z2). Both are reused for Kd
        ' in PoleZero2Kd.
        BT = 1 / (Zero1InHz * Zero2InHz)
        Az = -BT * (Zero1InHz + Zero2InHz)

        Dim KpCode As String = Int2Bin(ScaleDownKp(nudKp.Value, numberOfPhases), 6)
        Dim Alpha As Single = Bin2Int(KpCode.Substring(0, 4), False)
        Dim Exp1 As Single = Bin2Int(KpCode.Substring(4, 2), False)
        Kp = (4 + Exp1) * 2 ^ (Alpha - 11)

        ' This local Ki is the same name as the ki field, since VB names ignore case, so it hides
        ' the field and leaves it untouched.
        Ki = -Az / (Kp * 2 * Math.PI)

        ' Worked example: zeros of 10 kHz and 10 kHz with Kp = 1 give Ki ≈ 3.18e-5. The desired
        ' code value is then 4.1667e-8 / 3.18e-5 ≈ 1.309e-3.
        DesiredKi = TsTimes256 / Ki

        ' The search uses the same decoding as CalculateKi. For the example, exponent 9 and
        ' mantissa 1 (≈ 1.221e-3) beat exponent 9 and mantissa 2 (≈ 1.465e-3).
        For i = 0 To 63
            Dim KiCode As String = Int2Bin(i, 6)
            Alpha = Bin2Int(KiCode.Substring(0, 4), False)
            Exp1 = Bin2Int(KiCode.Substring(4, 2), False)
            CandidateKi = (4 + Exp1) * 2 ^ (Alpha - 21)
            CandidateKi = Math.Abs(CandidateKi - DesiredKi)
            If i = 0 Then
                ClosestKi = CandidateKi
            End If
            If CandidateKi < ClosestKi Then
                ClosestKi = CandidateKi
                KiSelected = i
            End If
        Next
        Return KiSelected
    End Function

    ''' <summary>
    ''' Chooses the Kd code for the two target zeros and the current Kp. The local Kd hides the Kd
    ''' field, which only CalculateKd sets.
    ''' </summary>
    Private Function PoleZero2Kd() As Integer
        Dim DesiredKd As Single
        Dim TsTimes256 As Single
        Dim Zero1InHz As Single
        Dim Zero2InHz As Single
        Dim BT As Single
        Dim Az As Single
        Dim Kp As Single
        Dim Kd As Single
        Dim CandidateKd As Single
        Dim ClosestKd As Single
        Dim KdSelected As Single = 0

        TsTimes256 = 0.000000041666667
        Zero1InHz = nudZero1.Value * 1000
        Zero2InHz = nudZero2.Value * 1000

        BT = 1 / (Zero1InHz * Zero2InHz)
        Az = -BT * (Zero1InHz + Zero2InHz)

        Dim KpCode As String = Int2Bin(ScaleDownKp(nudKp.Value, numberOfPhases), 6)
        Dim Alpha As Single = Bin2Int(KpCode.Substring(0, 4), False)
        Dim Exp1 As Single = Bin2Int(KpCode.Substring(4, 2), False)
        Kp = (4 + Exp1) * 2 ^ (Alpha - 11)

        ' This reduces to Kp / (2π (z1 + z2)). With 10 kHz zeros and Kp = 1 it is ≈ 7.96e-6, so
        ' DesiredKd ≈ 191. The nearest code value is 192, from exponent 13 and mantissa 2.
        Kd = -(BT * Kp) / (2 * Math.PI * Az)

        DesiredKd = Kd / TsTimes256

        For i = 0 To 63
            Dim KiCode As String = Int2Bin(i, 6)
            Alpha = Bin2Int(KiCode.Substring(0, 4), False)
            Exp1 = Bin2Int(KiCode.Substring(4, 2), False)
            CandidateKd = (4 + Exp1) * 2 ^ (Alpha - 8)
            CandidateKd = Math.Abs(CandidateKd - DesiredKd)
            If i = 0 Then
                ClosestKd = CandidateKd
            End If
            If CandidateKd < ClosestKd Then
                ClosestKd = CandidateKd
                KdSelected = i
            End If
        Next
        Return KdSelected
    End Function

    ''' <summary>
    ''' Inverts the pole formula from CalculateKpole1. Squaring f = α Fs / (π √(4 − 4α − α²)) gives
    ''' (Fs² + π² f²) α² + 4π² f² α − 4π² f² = 0, whose coefficients are Al, Bl and Cl.
    ''' </summary>
    Private Function PoleZero2Kpole1() As Integer
        Dim DesiredLpf1 As Single = nudPole1.Value * 1000
        Dim Al As Single = 48000000.0 * 48000000.0 + Math.PI * Math.PI * DesiredLpf1 * DesiredLpf1
        Dim Bl As Single = 4 * Math.PI * Math.PI * DesiredLpf1 * DesiredLpf1
        Dim Cl As Single = -Bl
        ' Taking the positive root gives α ≈ 0.00782 for 60 kHz, which rounds to code 0 (α =
        ' 0.0078125). That matches the 59.9 kHz worked example above.
        Dim DesiredAlpha As Single = (-Bl + Math.Sqrt(Bl * Bl - 4 * Al * Cl)) / (2 * Al)
        Dim CurrentAlpha As Single
        Dim ClosestAlpha As Single
        Dim AlphaSelected As Single = 0
        Dim Alpha1, Alpha2 As Single

        ' All 16 four-bit codes are tried. The first two binary characters are the exponent and
        ' the last two the mantissa, and ties keep the lowest code.
        For i = 0 To 15
            Dim KpoleCode As String = Int2Bin(i, 4)
            Alpha1 = Bin2Int(KpoleCode.Substring(0, 2), False)
            Alpha2 = Bin2Int(KpoleCode.Substring(2, 2), False)
            CurrentAlpha = (4 + Alpha2) * 2 ^ (Alpha1 - 9)
            CurrentAlpha = Math.Abs(CurrentAlpha - DesiredAlpha)
            If i = 0 Then
                ClosestAlpha = CurrentAlpha
            End If
            If CurrentAlpha < ClosestAlpha Then
                ClosestAlpha = CurrentAlpha
                AlphaSelected = i
            End If
        Next
        Return AlphaSelected
    End Function

    ''' <summary>
    ''' Matches PoleZero2Kpole1 except for the 24 MHz rate and exponent offset 8. A 60 kHz target
    ''' gives α ≈ 0.01559, which rounds to code 0 (α = 0.015625).
    ''' </summary>
    Private Function PoleZero2Kpole2() As Integer
        Dim DesiredLpf2 As Single = nudPole2.Value * 1000
        Dim Al As Single = 24000000.0 * 24000000.0 + Math.PI * Math.PI * DesiredLpf2 * DesiredLpf2
        Dim Bl As Single = 4 * Math.PI * Math.PI * DesiredLpf2 * DesiredLpf2
        Dim Cl As Single = -Bl
        Dim DesiredAlpha As Single = (-Bl + Math.Sqrt(Bl * Bl - 4 * Al * Cl)) / (2 * Al)
        Dim CurrentAlpha As Single
        Dim ClosestAlpha As Single
        Dim AlphaSelected As Single = 0
        Dim Alpha1, Alpha2 As Single

        For i = 0 To 15
            Dim KpoleCode As String = Int2Bin(i, 4)
            Alpha1 = Bin2Int(KpoleCode.Substring(0, 2), False)
            Alpha2 = Bin2Int(KpoleCode.Substring(2, 2), False)
            CurrentAlpha = (4 + Alpha2) * 2 ^ (Alpha1 - 8)
            CurrentAlpha = Math.Abs(CurrentAlpha - DesiredAlpha)
            If i = 0 Then
                ClosestAlpha = CurrentAlpha
            End If
            If CurrentAlpha < ClosestAlpha Then
                ClosestAlpha = CurrentAlpha
                AlphaSelected = i
            End If
        Next
        Return AlphaSelected
    End Function

    ''' <summary>
    ''' Adds the per-phase Kp offset back to a searched code, using the offsets that ScaleDownKp
    ''' removes. The result is not capped.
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
    ''' Adds the per-phase Kd offset back, using the same table as ModifyKd and ScaleDownKd. The
    ''' result is not capped.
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
    ''' Adds the pole offset and caps the result at 15, the largest four-bit code. For example, code
    ''' 12 with 8 phases gives 18, which becomes 15.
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
        If value > 15 Then
            Return 15
        Else
            Return value
        End If
    End Function

    ''' <summary>
    ''' Removes the Kp phase offset for decoding. There is no clamp, so a value below the offset
    ''' comes out negative.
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
    ''' Removes the Kd phase offset with no clamp, unlike ModifyKd.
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
    ''' Removes the pole phase offset from a searched code. With 4 phases, code 2 gives -2, and
    ''' nothing here stops a negative result.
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
    ''' Decodes Kp and shows its gain rounded to whole decibels. Exponent 9 and mantissa 0 give 1,
    ''' shown as 0 dB.
    ''' </summary>
    Private Sub Pid2Gain()
        Dim Alpha1 As Single
        Dim Exp1 As Single
        Dim Kp As Single
        Dim BinaryString As String = Int2Bin(ScaleDownKp(nudKp.Value, numberOfPhases), 6)
        Alpha1 = Bin2Int(BinaryString.Substring(0, 4), False)
        Exp1 = Bin2Int(BinaryString.Substring(4, 2), False)
        Kp = (4 + Exp1) * 2 ^ (Alpha1 - 11)
        SetValue(nudPoleZeroGain, Math.Round(20 * Math.Log10(Kp)))
    End Sub

    ''' <summary>
    ''' Recovers the two zero frequencies from the decoded Kp, Ki and Kd. ExpKp holds the first four
    ''' binary characters and AlphaKp the last two, which is the same split used elsewhere despite
    ''' the swapped names.
    ''' </summary>
    Private Sub Pid2Zero()
        Dim Kp As Single
        Dim Ki As Single
        Dim Kd As Single
        Dim TsTimes256 As Single
        Dim Zero1InHz As Single
        Dim Zero2InHz As Single
        Dim BT As Single
        Dim Az As Single
        Dim BinaryString As String
        Dim ExpKp As Single
        Dim AlphaKp As Single

        BinaryString = Int2Bin(ScaleDownKp(nudKp.Value, numberOfPhases), 6)
        ExpKp = Bin2Int(BinaryString.Substring(0, 4), False)
        AlphaKp = Bin2Int(BinaryString.Substring(4, 2), False)
        Kp = (4 + AlphaKp) * 2 ^ (ExpKp - 11)

        BinaryString = Int2Bin(nudKi.Value, 6)
        ExpKp = Bin2Int(BinaryString.Substring(0, 4), False)
        AlphaKp = Bin2Int(BinaryString.Substring(4, 2), False)
        Ki = (4 + AlphaKp) * 2 ^ (ExpKp - 21)

        BinaryString = Int2Bin(ScaleDownKd(nudKd.Value, numberOfPhases), 6)
        ExpKp = Bin2Int(BinaryString.Substring(0, 4), False)
        AlphaKp = Bin2Int(BinaryString.Substring(4, 2), False)
        Kd = (4 + AlphaKp) * 2 ^ (ExpKp - 8)

        TsTimes256 = 0.000000041666667
        ' Az and BT here are the continuous Ki and Kd. They undo the scaling done in PoleZero2Ki
        ' and PoleZero2Kd.
        Az = TsTimes256 / Ki
        BT = TsTimes256 * Kd

        ' The zeros are the roots of Za f² + Zb f + 1 = 0. With ideal gains this reduces to f² −
        ' (z1 + z2) f + z1 z2 = 0. With the quantized codes from the examples, 10 kHz and 10 kHz
        ' come back as about 7 kHz and 12 kHz.
        Dim Za As Single = 4 * Math.PI * Math.PI * Az * BT
        Dim Zb As Single = -Kp * Az * 2 * Math.PI
        ' Abs keeps the square root real when the discriminant is negative, so both zeros then get
        ' real values instead of NaN. The minus sign gives the lower zero.
        Zero1InHz = (-Zb - Math.Sqrt(Math.Abs(Zb * Zb - 4 * Za))) / (2 * Za)
        Zero2InHz = (-Zb + Math.Sqrt(Math.Abs(Zb * Zb - 4 * Za))) / (2 * Za)
        ' If setting a zero control fails, it is set to 1 instead.
        Try
            SetValue(nudZero1, Math.Round(Zero1InHz / 1000))
        Catch ex As Exception
            SetValue(nudZero1, 1)
        End Try
        Try
            SetValue(nudZero2, Math.Round(Zero2InHz / 1000))
        Catch ex As Exception
            SetValue(nudZero2, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Shows the first pole in kHz using ScaleUpKpole, which caps at 15. CalculateKpole1 uses
    ''' ModifyKpoles, which has no cap, so the two can differ when the offset pushes the code past
    ''' 15.
    ''' </summary>
    Private Sub Pid2Pole1()
        Dim n As Integer = ScaleUpKpole(nudKpole1.Value)
        Dim M As Single = Math.Floor(n / 4)
        Dim x As Single = n Mod 4
        Dim Alpha1 As Single = (4 + x) * 2 ^ (M - 9)
        Dim Fs As Single = 48000000
        Dim Fpole1 As Single = Alpha1 * Fs / (Math.PI * Math.Sqrt(4 - 4 * Alpha1 - Alpha1 * Alpha1))
        Try
            SetValue(nudPole1, Math.Round(Fpole1 / 1000))
        Catch ex As Exception
            SetValue(nudPole1, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Same as Pid2Pole1 for the second pole, with exponent offset 8 and 24 MHz. A failed set also
    ''' falls back to 1.
    ''' </summary>
    Private Sub Pid2Pole2()
        Dim n As Integer = ScaleUpKpole(nudKpole2.Value)
        Dim M As Single = Math.Floor(n / 4)
        Dim x As Single = n Mod 4
        Dim Alpha1 As Single = (4 + x) * 2 ^ (M - 8)
        Dim Fs As Single = 24000000
        Dim Fpole2 As Single = Alpha1 * Fs / (Math.PI * Math.Sqrt(4 - 4 * Alpha1 - Alpha1 * Alpha1))
        Try
            SetValue(nudPole2, Math.Round(Fpole2 / 1000))
        Catch ex As Exception
            SetValue(nudPole2, 1)
        End Try
    End Sub

    ''' <summary>
    ''' Recomputes the plot and its readouts from the current state without touching any register.
    ''' The -1 reset means that a real result of exactly -1 would also show as a placeholder.
    ''' </summary>
    Private Sub btnBodePlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBodePlot.Click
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
