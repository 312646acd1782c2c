' Handles changes to the Kp, Ki, Kd and two filter-pole numeric controls. Each handler decodes the
' control's code into a gain or filter frequency, using a four-bit exponent and two-bit mantissa,
' and shows it on a label. When tuning is on, it hands the raw code to the loop 1 or loop 2
' register of the selected device's family and may send it over I2C. It then clears the Bode
' margins to -1, recalculates them and queues a repaint. The shared Modify functions shift codes
' by the phase count, and PoleZero2Kp searches all 64 Kp codes for the one nearest a dB target.
Imports System.Math
Partial Public Class MeldaraPIDUC
    Inherits UserControl

#Region "Common Variables"

#End Region 'Common Variables

#Region "Specific code for PID gains"

    ''' <summary>
    ''' Runs CalculateKp, relabels, optionally writes the register, then refreshes the Bode results.
    ''' The Kp, Ki and Kd handlers share one busy flag, the Orange back colour of btnBodePlot, so a
    ''' Kp change arriving while any of the three is still running is dropped.
    ''' </summary>
    Private Sub nudKp_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKp.ValueChanged
        ' Nothing happens until formLoaded is true. Orange is set just below and turned back to
        ' White at the end, so any ValueChanged that arrives in between finds Orange and returns
        ' at once.
        If formLoaded And btnBodePlot.BackColor <> Color.Orange Then 'if routine is interrupted by ValueChanged, then disregard ValueChanged
            btnBodePlot.BackColor = Color.Orange

            ' Kp has to be refreshed first, because both the dB label and CalculateBodePhaseGain
            ' below read it.
            CalculateKp()
            ' Kp is never zero or negative. Its smallest value is 4*2^-12, which the label shows
            ' as -60.2 dB, so Log10 always has a valid argument. For example, Kp = 5 shows as 14.0
            ' dB.
            lblKp.Text = Format(20 * Log10(Kp), "##0.0") & " dB"

            ' Only families Meldara and MeldaraB have registers here. Any other family still updates
            ' the labels and the plot, but nothing is written.
            If chkTuningOn.Checked Then
                ' A _loopNumber of 0 selects the loop 1 registers, and every other value selects
                ' loop 2.
                If _loopNumber = 0 Then
                    If Device(SelectedDeviceIndex).Family = "Meldara" Then
                        ' The raw control code is stored here, not the decoded Kp and not the code
                        ' as adjusted for the number of phases.
                        UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_KP, nudKp.Value)
                    ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                        UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_KP, nudKp.Value)
                    End If
                Else
                    If Device(SelectedDeviceIndex).Family = "Meldara" Then
                        UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_KP, nudKp.Value)
                    ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                        UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_KP, nudKp.Value)
                    End If
                End If
                ' A ForeColor of Orange works as a write-in-progress flag: the bus write is
                ' skipped while it is set. Black is restored on both paths, so the next change can
                ' write again.
                If chkTuningOn.ForeColor <> Color.Orange Then
                    chkTuningOn.ForeColor = Color.Orange
                    ' Only an i2cOK value of 2 allows the bus write. Any other value leaves the
                    ' register updated in memory but not sent.
                    If Device(SelectedDeviceIndex).i2cOK = 2 Then
                        chkTuningOn.ForeColor = Color.Orange
                        If _loopNumber = 0 Then
                            If Device(SelectedDeviceIndex).Family = "Meldara" Then
                                ' Only the address is passed to the write. The new value was
                                ' handed to UpdateRegisterValue above, which is why that call
                                ' comes first.
                                i2cWriteRegister(MeldaraRegisterList.Meldara.LOOP_1_KP.Address)
                            ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                                i2cWriteRegister(MeldaraBRegisterList.MeldaraB.LOOP_1_KP.Address)
                            End If
                        Else
                            If Device(SelectedDeviceIndex).Family = "Meldara" Then
                                i2cWriteRegister(MeldaraRegisterList.Meldara.LOOP_2_KP.Address)
                            ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                                i2cWriteRegister(MeldaraBRegisterList.MeldaraB.LOOP_2_KP.Address)
                            End If
                        End If
                        chkTuningOn.ForeColor = Color.Black
                    End If
                    chkTuningOn.ForeColor = Color.Black
                End If
            End If

            ' All three metrics are reset to the -1 sentinel before the recalculation. Any metric
            ' it does not set then shows "---" or "N/A" instead of a value left over from the
            ' previous setting.
            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            ' Invalidate only queues a repaint, so the plot is redrawn later by the paint cycle,
            ' after the text boxes below are filled.
            picBodePlot.Invalidate()         'draw new Bode
            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                ' The value is divided by 1000 and made positive before it is shown. For example,
                ' -12500 is shown as "12.5".
                txtCrossOverFreq.Text = Format$(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format$(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format$(bodeGainMargin, "##0.0")
            End If

            ' This releases the busy flag. If anything above throws, the colour stays Orange, and
            ' later Kp, Ki and Kd changes all return at the guard.
            btnBodePlot.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Sets Kp from the phase-adjusted code, and fudgeKp from the same code raised by 4. Both use
    ''' the same exponent and mantissa decoding.
    ''' </summary>
    Private Sub CalculateKp()
        Dim modKpValue As Integer
        Dim exponent As Single
        Dim mantissa As Single

        'calculate and display Kp value
        modKpValue = ModifyKp(nudKp.Value, numberOfPhases)        'adjust Kp based on number of phases
        ' The six-digit string is split into its first four digits (the exponent) and its last two
        ' (the mantissa). For example, exponent 12 and mantissa 1 give Kp = 5 * 2^0 = 5.
        Dim kpBin As String = Int2Bin(modKpValue, 6)              'divide into exponent and mantissa
        exponent = Bin2Int(kpBin.Substring(0, 4), False)
        mantissa = Bin2Int(kpBin.Substring(4, 2), False)
        ' With the exponent in 0..15 and the mantissa in 0..3, Kp ranges from 4*2^-12 (about
        ' 0.00098) up to 7*2^3 = 56.
        Kp = (4 + mantissa) * 2 ^ (exponent - 12)

        'for bode calculations add 0.5 dB detune for gain and phase cancellation
        modKpValue = ModifyKp(nudKp.Value + 4, numberOfPhases)                'adjust Kp based on number of phases
        kpBin = Int2Bin(modKpValue, 6)                           'divide into exponent and mantissa
        exponent = Bin2Int(kpBin.Substring(0, 4), False)
        mantissa = Bin2Int(kpBin.Substring(4, 2), False)
        fudgeKp = (4 + mantissa) * 2 ^ (exponent - 12)

    End Sub

    ''' <summary>
    ''' Follows the same sequence as the Kp handler, but for Ki. It shares the btnBodePlot busy
    ''' flag, so Kp or Kd changes made while it runs are dropped.
    ''' </summary>
    Private Sub nudKi_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKi.ValueChanged
        If formLoaded And btnBodePlot.BackColor <> Color.Orange Then 'if routine is interrupted by ValueChanged, then disregard ValueChanged
            btnBodePlot.BackColor = Color.Orange

            CalculateKi()
            ' The ki field set by CalculateKi always has a mantissa term of at least 4, so it is
            ' positive and Log10 is defined.
            lblKi.Text = Format(20 * Log10(ki), "##0.0") & " dB"

            If chkTuningOn.Checked Then
                If _loopNumber = 0 Then
                    If Device(SelectedDeviceIndex).Family = "Meldara" Then
                        UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_KI, nudKi.Value)
                    ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                        UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_KI, nudKi.Value)
                    End If
                Else
                    If Device(SelectedDeviceIndex).Family = "Meldara" Then
                        UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_KI, nudKi.Value)
                    ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                        UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_KI, nudKi.Value)
                    End If
                End If
                If chkTuningOn.ForeColor <> Color.Orange Then
                    chkTuningOn.ForeColor = Color.Orange
                    If Device(SelectedDeviceIndex).i2cOK = 2 Then
                        If _loopNumber = 0 Then
                            If Device(SelectedDeviceIndex).Family = "Meldara" Then
                                i2cWriteRegister(MeldaraRegisterList.Meldara.LOOP_1_KI.Address)
                            ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                                i2cWriteRegister(MeldaraBRegisterList.MeldaraB.LOOP_1_KI.Address)
                            End If
                        Else
                            If Device(SelectedDeviceIndex).Family = "Meldara" Then
                                i2cWriteRegister(MeldaraRegisterList.Meldara.LOOP_2_KI.Address)
                            ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                                i2cWriteRegister(MeldaraBRegisterList.MeldaraB.LOOP_2_KI.Address)
                            End If
                        End If
                    End If
                    chkTuningOn.ForeColor = Color.Black
                End If
                chkTuningOn.ForeColor = Color.Black
            End If

            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()         'draw new Bode
            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format$(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format$(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format$(bodeGainMargin, "##0.0")
            End If

            btnBodePlot.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Unlike Kp and Kd, Ki is decoded straight from the control's code. It gets no phase
    ''' adjustment and no detuned companion value.
    ''' </summary>
    Private Sub CalculateKi()
        Dim ni As Integer
        Dim exponent As Single
        Dim mantissa As Single

        'calculate and display Ki value
        ni = nudKi.Value
        Dim kiBin As String = Int2Bin(ni, 6)                    'divide into exponent and mantissa
        exponent = Bin2Int(kiBin.Substring(0, 4), False)
        mantissa = Bin2Int(kiBin.Substring(4, 2), False)
        ' The range runs from 4*2^-22 up to 7*2^-7. For example, exponent 15 and mantissa 3 give
        ' 7/128, about 0.0547, shown as -25.2 dB.
        ki = (4 + mantissa) * 2 ^ (exponent - 22)              'for Ts=2uS
    End Sub

    ''' <summary>
    ''' Follows the same sequence as the Kp handler, but for Kd and the KD registers. It also takes
    ''' part in the shared btnBodePlot busy flag.
    ''' </summary>
    Private Sub nudKd_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKd.ValueChanged
        If formLoaded And btnBodePlot.BackColor <> Color.Orange Then 'if routine is interrupted by ValueChanged, then disregard ValueChanged
            btnBodePlot.BackColor = Color.Orange

            CalculateKd()
            lblKd.Text = Format(20 * Log10(Kd), "##0.0") & " dB"

            If chkTuningOn.Checked Then
                If _loopNumber = 0 Then
                    If Device(SelectedDeviceIndex).Family = "Meldara" Then
                        UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_KD, nudKd.Value)
                    ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                        UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_KD, nudKd.Value)
                    End If
                Else
                    If Device(SelectedDeviceIndex).Family = "Meldara" Then
                        UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_KD, nudKd.Value)
                    ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                        UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_KD, nudKd.Value)
                    End If
                End If
                If chkTuningOn.ForeColor <> Color.Orange Then
                    chkTuningOn.ForeColor = Color.Orange
                    If Device(SelectedDeviceIndex).i2cOK = 2 Then
                        If _loopNumber = 0 Then
                            If Device(SelectedDeviceIndex).Family = "Meldara" Then
                                i2cWriteRegister(MeldaraRegisterList.Meldara.LOOP_1_KD.Address)
                            ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                                i2cWriteRegister(MeldaraBRegisterList.MeldaraB.LOOP_1_KD.Address)
                            End If
                        Else
                            If Device(SelectedDeviceIndex).Family = "Meldara" Then
                                i2cWriteRegister(MeldaraRegisterList.Meldara.LOOP_2_KD.Address)
                            ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                                i2cWriteRegister(MeldaraBRegisterList.MeldaraB.LOOP_2_KD.Address)
                            End If
                        End If
                    End If
                    chkTuningOn.ForeColor = Color.Black
                End If
                chkTuningOn.ForeColor = Color.Black
            End If

            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()         'draw new Bode
            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format$(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format$(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format$(bodeGainMargin, "##0.0")
            End If

            btnBodePlot.BackColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Uses the same decoding as CalculateKp, but offsets the exponent by 9. Kd therefore runs from
    ''' 4*2^-9 (about 0.0078) up to 7*2^6 = 448, and fudgeKd again comes from the code raised by 4.
    ''' </summary>
    Private Sub CalculateKd()
        Dim modKdValue As Integer
        Dim exponent As Single
        Dim mantissa As Single

        'calculate and display Kd value
        modKdValue = ModifyKd(nudKd.Value, numberOfPhases)       'adjust Kd based on number of phases
        Dim kdBin As String = Int2Bin(modKdValue, 6)             'divide into exponent and mantissa
        exponent = Bin2Int(kdBin.Substring(0, 4), False)
        mantissa = Bin2Int(kdBin.Substring(4, 2), False)
        Kd = (4 + mantissa) * 2 ^ (exponent - 9)

        'for bode calculations add 0.5 dB detune for gain and phase cancellation
        modKdValue = ModifyKd(nudKd.Value + 4, numberOfPhases)         'adjust Kd based on number of phases
        kdBin = Int2Bin(modKdValue, 6)                           'divide into exponent and mantissa
        exponent = Bin2Int(kdBin.Substring(0, 4), False)
        mantissa = Bin2Int(kdBin.Substring(4, 2), False)
        fudgeKd = (4 + mantissa) * 2 ^ (exponent - 9)           'for Ts=2uS
    End Sub

#End Region 'Specific code for PID gains

#Region "Specific code for Low Pass Filters"

    ''' <summary>
    ''' Unlike the gain handlers, this one is guarded only by formLoaded. It never touches the
    ''' btnBodePlot colour, so it neither blocks nor is blocked by the gain handlers.
    ''' </summary>
    Private Sub nudKpole1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKpole1.ValueChanged
        If formLoaded Then 'if routine is interrupted by ValueChanged, then disregard ValueChanged
            CalculateKpole1()
            ' lpf1 is divided by 1000 for the label. For example, 60157 is shown as "60.2 KHz".
            lblKpole1.Text = Format(lpf1 / 1000, "###0.0") & " KHz"

            If chkTuningOn.Checked Then
                If _loopNumber = 0 Then
                    If Device(SelectedDeviceIndex).Family = "Meldara" Then
                        UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_KPOLE1, nudKpole1.Value)
                    ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                        UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_KPOLE1, nudKpole1.Value)
                    End If
                Else
                    If Device(SelectedDeviceIndex).Family = "Meldara" Then
                        UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_KPOLE1, nudKpole1.Value)
                    ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                        UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_KPOLE1, nudKpole1.Value)
                    End If
                End If
                If chkTuningOn.ForeColor <> Color.Orange Then
                    chkTuningOn.ForeColor = Color.Orange
                    If Device(SelectedDeviceIndex).i2cOK = 2 Then
                        If _loopNumber = 0 Then
                            If Device(SelectedDeviceIndex).Family = "Meldara" Then
                                i2cWriteRegister(MeldaraRegisterList.Meldara.LOOP_1_KPOLE1.Address)
                            ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                                i2cWriteRegister(MeldaraBRegisterList.MeldaraB.LOOP_1_KPOLE1.Address)
                            End If
                        Else
                            If Device(SelectedDeviceIndex).Family = "Meldara" Then
                                i2cWriteRegister(MeldaraRegisterList.Meldara.LOOP_2_KPOLE1.Address)
                            ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                                i2cWriteRegister(MeldaraBRegisterList.MeldaraB.LOOP_2_KPOLE1.Address)
                            End If
                        End If
                    End If
                    chkTuningOn.ForeColor = Color.Black
                End If
                chkTuningOn.ForeColor = Color.Black
            End If

            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()         'draw new Bode
            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format$(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format$(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format$(bodeGainMargin, "##0.0")
            End If
        End If
    End Sub

    ''' <summary>
    ''' The exponent and mantissa are split with arithmetic rather than a binary string, so a
    ''' phase-adjusted code above 63 still decodes, with an exponent of 16 or more.
    ''' </summary>
    Private Sub CalculateKpole1()
        Dim modKpoleValue As Integer
        Dim ni As Single
        Dim exponent As Single
        Dim mantissa As Single


        'calculate and display Kpole value
        modKpoleValue = ModifyKpoles(nudKpole1.Value, numberOfPhases)        'adjust Kpole based on number of phases
        Dim kpoleBin As String = Int2Bin(modKpoleValue, 4)
        ' Floor(code/4) and code Mod 4 give the high and low parts. For example, code 23 gives
        ' exponent 5 and mantissa 3.
        exponent = Floor(modKpoleValue / 4)
        mantissa = modKpoleValue Mod 4
        ' For example, code 0 gives ni = 4*2^-8 = 0.015625, and code 23 gives 7*2^-3 = 0.875.
        ni = (4 + mantissa) * 2 ^ (exponent - 8)                            'for Ts=2uS
        ' The value under the root stays positive only while ni is below about 0.83. Past that,
        ' for example at ni = 0.875, the power yields NaN. For ni = 0.015625, the result is 375000
        ' / (PI * 1.98425), about 60157.
        lpf1 = ni * 24000000 / (PI * (4 - 4 * ni - ni ^ 2) ^ 0.5)
    End Sub

    ''' <summary>
    ''' Follows the same sequence as the Kpole1 handler, but for the KPOLE2 registers and lpf2. It
    ''' likewise uses only the formLoaded guard.
    ''' </summary>
    Private Sub nudKpole2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKpole2.ValueChanged
        If formLoaded Then 'if routine is interrupted by ValueChanged, then disregard ValueChanged
            CalculateKpole2()
            lblKpole2.Text = Format(lpf2 / 1000, "###0.0") & " KHz"

            If chkTuningOn.Checked Then
                If _loopNumber = 0 Then
                    If Device(SelectedDeviceIndex).Family = "Meldara" Then
                        UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_1_KPOLE2, nudKpole2.Value)
                    ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                        UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_1_KPOLE2, nudKpole2.Value)
                    End If
                Else
                    If Device(SelectedDeviceIndex).Family = "Meldara" Then
                        UpdateRegisterValue(MeldaraRegisterList.Meldara.LOOP_2_KPOLE2, nudKpole2.Value)
                    ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                        UpdateRegisterValue(MeldaraBRegisterList.MeldaraB.LOOP_2_KPOLE2, nudKpole2.Value)
                    End If
                End If
                If chkTuningOn.ForeColor <> Color.Orange Then
                    chkTuningOn.ForeColor = Color.Orange
                    If Device(SelectedDeviceIndex).i2cOK = 2 Then
                        chkTuningOn.ForeColor = Color.Orange
                        If _loopNumber = 0 Then
                            If Device(SelectedDeviceIndex).Family = "Meldara" Then
                                i2cWriteRegister(MeldaraRegisterList.Meldara.LOOP_1_KPOLE2.Address)
                            ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                                i2cWriteRegister(MeldaraBRegisterList.MeldaraB.LOOP_1_KPOLE2.Address)
                            End If
                        Else
                            If Device(SelectedDeviceIndex).Family = "Meldara" Then
                                i2cWriteRegister(MeldaraRegisterList.Meldara.LOOP_2_KPOLE2.Address)
                            ElseIf Device(SelectedDeviceIndex).Family = "MeldaraB" Then
                                i2cWriteRegister(MeldaraBRegisterList.MeldaraB.LOOP_2_KPOLE2.Address)
                            End If
                        End If
                        chkTuningOn.ForeColor = Color.Black
                    End If
                    chkTuningOn.ForeColor = Color.Black
                End If
            End If

            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()         'draw new Bode
            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format$(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format$(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format$(bodeGainMargin, "##0.0")
            End If
        End If
    End Sub

    Private Sub CalculateKpole2()
        Dim modKpoleValue As Integer
        Dim ni As Single
        Dim exponent As Single
        Dim mantissa As Single


        'calculate and display Kpole value
        modKpoleValue = ModifyKpoles(nudKpole2.Value, numberOfPhases)        'adjust Kpole based on number of phases
        Dim kpoleBin As String = Int2Bin(modKpoleValue, 4)
        exponent = Floor(modKpoleValue / 4)
        mantissa = modKpoleValue Mod 4
        ni = (4 + mantissa) * 2 ^ (exponent - 8)                            'for Ts=2uS
        ' The constant here is half the one in CalculateKpole1, so the same code gives half the
        ' frequency. For example, code 0 gives about 30.1 KHz.
        lpf2 = ni * 12000000 / (PI * (4 - 4 * ni - ni ^ 2) ^ 0.5)
    End Sub

#End Region 'Specific code for Low Pass Filters

#Region "Modify gains based on number of phases"
    ''' <summary>
    ''' Lowers a Kp code by an offset that grows with the phase count, from 0 for one phase up to 6
    ''' for seven or eight. A phase count outside 1..8 leaves the code unchanged.
    ''' </summary>
    Public Shared Function ModifyKp(ByVal nudKpValue As Integer, ByVal loopphases As Integer) As Integer
        'modify decoded Kp value based on number of loops selected
        Select Case loopphases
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
        ' Only the lower end is clamped. For example, code 3 with 8 phases gives -3, which becomes
        ' 0. Code 10 with 4 phases gives 6.
        If nudKpValue < 0 Then nudKpValue = 0
        Return nudKpValue
    End Function

    ''' <summary>
    ''' Uses larger offsets than ModifyKp, from 0 for one phase up to 12 for eight, with the same
    ''' clamp at zero. For example, code 20 with 8 phases gives 8.
    ''' </summary>
    Public Shared Function ModifyKd(ByVal nudKdValue As Integer, ByVal loopphases As Integer) As Integer
        'modify decoded Kd value based on number of loops selected
        Select Case loopphases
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
        If nudKdValue < 0 Then nudKdValue = 0
        Return nudKdValue
    End Function

    ''' <summary>
    ''' Shifts filter-pole codes the opposite way, adding 0 to 6 by phase count. No clamp is applied
    ''' in either direction. For example, code 60 with 8 phases gives 66.
    ''' </summary>
    Public Shared Function ModifyKpoles(ByVal nudKpolesValue As Integer, ByVal loopphases As Integer) As Integer
        'modify decoded Kpole value based on number of loops selected
        Select Case loopphases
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


#End Region 'Modify gains based on number of phases

#Region "Translate between PID and Equivalent Pole/Zero"

    ''' <summary>
    ''' Fills all five controls from the pole/zero inputs, in the fixed order Kp, Ki, Kd, Kpole1,
    ''' Kpole2, and then recalculates and shows the Bode results.
    ''' </summary>
    Private Sub btnPoleZero2Pid_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPoleZero2Pid.Click
        'inputs: desired Zero frequency, desired Pole frequency, desired Pole x Zero gain, desired sampling frequency
        'outputs: Kp, Ki, Kd, Kpole1, Kpole2
        'Assume loops=1, Ts=1EE-6, PWM_Clk=100MHZ
        'Equation: 2*Pi*Fz*Ts= 4*(Kppe+Kidem)/[(2+Kppm)*Kdemod]
        '          2*Pi*Fp*Ts= -2+Kppm/2

        Try
            ' If any conversion or SetValue call throws, the empty Catch below swallows the
            ' exception. The controls not yet reached keep their old values, the Bode results are
            ' not refreshed, and no message appears.
            SetValue(nudKp, ScaleUpKp(PoleZero2Kp()))
            SetValue(nudKi, PoleZero2Ki())
            SetValue(nudKd, ScaleUpKd(PoleZero2Kd()))
            SetValue(nudKpole1, ScaleDownKpole(PoleZero2Kpole1()))
            SetValue(nudKpole2, ScaleDownKpole(PoleZero2Kpole2()))

            ' The same -1 sentinel reset and display are used here as in the ValueChanged
            ' handlers, so any metric left unset shows "---" or "N/A".
            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            picBodePlot.Invalidate()         'draw new Bode
            If bodeCrossoverFreq = -1 Then
                txtCrossOverFreq.Text = "---"
            Else
                txtCrossOverFreq.Text = Format$(Abs(bodeCrossoverFreq / 1000), "##0.0")
            End If
            If bodePhaseMargin = -1 Then
                txtPhaseMargin.Text = "N/A"
            Else
                txtPhaseMargin.Text = Format$(bodePhaseMargin, "##0.0")
            End If
            If bodeGainMargin = -1 Then
                txtGainMargin.Text = "N/A"
            Else
                txtGainMargin.Text = Format$(bodeGainMargin, "##0.0")
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Runs the four reverse conversions in a fixed order: gain, zero, first pole, second pole. No
    ''' Bode recalculation follows here.
    ''' </summary>
    Private Sub btnPid2PoleZero_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPid2PoleZero.Click
        Pid2Gain()
        Pid2Zero()
        Pid2Pole1()
        Pid2Pole2()
    End Sub
    ''' <summary>
    ''' Works by brute force over every 6-bit Kp code, decoding each one the way CalculateKp does
    ''' but without any phase adjustment.
    ''' </summary>
    Private Function PoleZero2Kp() As Integer
        'input: Pole x Zero gain
        'output: integer value corresponding to Pole x Zero gain

        'convert dB to gain value
        Dim polezeroGain As Single = 10 ^ (nudPoleZeroGain.Value / 20)

        'calculate gain value corresponding to all inc values; find inc value which corresponds closest to specified gain
        Dim inc As Integer
        Dim exponent As Single
        Dim mantissa As Single
        Dim kpValue As Single
        Dim minkpValue As Single
        ' returnInc starts at 0, so code 0 is returned when no later code comes closer. The Single
        ' value is converted to Integer on return.
        Dim returnInc As Single = 0

        ' For example, a target of 12 dB is a gain of about 3.981. Exponent 12 with mantissa 0
        ' decodes to 4, an error of 0.019, which beats the neighbouring 3.5 and 5.
        For inc = 0 To 63                                    'calc values for all 64 values of inc
            Dim inputBin As String = Int2Bin(inc, 6)         'convert KP inc value into exponent and mantissa
            exponent = Bin2Int(inputBin.Substring(0, 4), False)
            mantissa = Bin2Int(inputBin.Substring(4, 2), False)
            kpValue = (4 + mantissa) * 2 ^ (exponent - 12)
            kpValue = Abs(kpValue - polezeroGain)
            ' The first pass seeds the minimum. Because the comparison is a strict less-than, a
            ' tie keeps the lower code.
            If inc = 0 Then minkpValue = kpValue
            If kpValue < minkpValue Then
                minkpValue = kpValue
                returnInc = inc
            End If
        Next inc

        ' The code returned here is not adjusted for the number of phases. The caller passes it
        ' through ScaleUpKp before setting nudKp.
        Return returnInc

    End Function

#End Region 'Translate between PID and Equivalent Pole/Zero

End Class
