' Computes and draws a Bode plot of a multiphase regulator's control loop, and from it the
' crossover frequency, phase margin and gain margin. The button handler clears the three results,
' then CalculateBodePhaseGain sweeps 271 log-spaced frequencies from 1 kHz to 1 MHz. At each
' frequency it calls CalculateZout, which stores the output-impedance magnitudes for that index,
' and CalculateWcoPhaseGain, which evaluates the loop from the form's inputs and shared fields.
' Sign changes between samples are refined by the two Find functions. The paint handler then
' clears the picture box and draws the grid before the curves.
Imports System.Drawing
Imports System.Numerics
Imports System.Drawing.Drawing2D
Partial Public Class AcadiaPIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs the sweep, queues a repaint of the plot, and writes the three results to their text
    ''' boxes.
    ''' </summary>
    Private Sub btnBodePlot_Click(sender As Object, e As EventArgs) Handles btnBodePlot.Click
        ' -1 marks a result not yet found. All three keep -1 when no crossing occurs and then show
        ' as --- or N/A.
        bodeCrossoverFreq = -1
        bodePhaseMargin = -1
        bodeGainMargin = -1
        CalculateBodePhaseGain()
        picBodePlot.Invalidate()

        'Record fc
        If bodeCrossoverFreq = -1 Then
            txtCrossOverFreq.Text = "---"
        Else
            ' The crossover is held in Hz, so dividing by 1000 shows kHz. For example, 45300 Hz
            ' shows as 45.3.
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


    ''' <summary>
    ''' Fills bodePhase and bodeGain with indices 0 to 270, matching the frequency array w. It also
    ''' records the first gain sign change (crossover and phase margin) and the first phase sign
    ''' change (gain margin).
    ''' </summary>
    Private Sub CalculateBodePhaseGain()
        ' Angular frequencies in rad/s, one per plot sample. All 271 slots are filled: the loops
        ' fill 0 to 269 and the last line fills 270.
        Dim w(270) As Double
        Dim i, n As Integer
        Dim GainSign As Single = 1
        Dim PhaseSign As Single = 1
        Dim Bode As stBode
        Dim done_gm As Boolean = False

        n = 0
        ' Each decade k gives 90 samples from 1000·10^k Hz to 9900·10^k Hz in steps of 100·10^k
        ' Hz. For k=1 that is 10 kHz, 11 kHz, and so on up to 99 kHz.
        For k As Integer = 0 To 2
            w(n) = (1000 * (10 ^ k)) * 2 * Math.PI
            n += 1
            For i = 1 To 89
                w(n) = ((1000 * (10 ^ k)) + (100 * (10 ^ k) * i)) * 2 * Math.PI
                n += 1
            Next i
        Next k
        ' Closes the sweep at exactly 1 MHz, the right edge of the plot's third decade.
        w(270) = 1000 * 1000 * 2 * Math.PI

        bodeCrossoverFreq = -1
        ' CalculateZout only ever raises these maxima, so they must be zeroed before the sweep or
        ' an earlier run's peak would survive.
        ZoutMax = 0
        ZoutOLMax = 0
        For i = 0 To 270
            ' Called with the same index and frequency as the Bode sample, so ZoutGain(i) and
            ' bodeGain(i) describe the same frequency.
            CalculateZout(i, w(i))
            Bode = CalculateWcoPhaseGain(w(i))
            bodePhase(i) = Bode.Phase
            bodeGain(i) = Bode.Gain
            'Find Fc and Phase Margin
            If ((bodeGain(i) * GainSign) < 0) And ((i > 0) And (bodeCrossoverFreq = -1)) Then
                ' The gain is in dB, so a sign flip between sample i-1 and sample i brackets unity
                ' gain. Index 0 is skipped because GainSign starts at an arbitrary 1, not a
                ' measured value. Only the first flip is used.
                Dim wCrossover As Single = FindCrossoverFreq(w(i - 1), w(i))
                bodeCrossoverFreq = wCrossover / (2 * Math.PI)
                ' The phase from CalculateWcoPhaseGain is already measured from ±180 degrees, so
                ' its value at crossover is the phase margin directly.
                bodePhaseMargin = CalculateWcoPhaseGain(wCrossover).Phase
            End If
            ' Keeps the previous sample's gain; only its sign matters for the next comparison.
            GainSign = bodeGain(i)

            'Find Gain Margin and Phase Crossover
            If ((bodePhase(i) * PhaseSign) < 0) And (done_gm = False) And (i > 0) Then
                ' A sign flip in the shifted phase marks where the raw loop phase passes ±180
                ' degrees. done_gm keeps only the first such point.
                Dim wGainMargin As Single = FindWcoAtPM0(w(i - 1), w(i))
                ' The negated gain in dB at that point is the margin. For example, a gain of -8 dB
                ' there gives a margin of 8.
                bodeGainMargin = -CalculateWcoPhaseGain(wGainMargin).Gain
                done_gm = True
            End If
            PhaseSign = bodePhase(i)
        Next i
    End Sub

    ''' <summary>
    ''' Scans 11 evenly spaced points from wLower to wUpper and returns the first one whose gain
    ''' sign differs from the one before it. The resolution is therefore one tenth of the interval:
    ''' between 5000 Hz and 5100 Hz samples it is 10 Hz.
    ''' </summary>
    Private Function FindCrossoverFreq(wLower As Single, wUpper As Single) As Single
        Dim FreqStep As Single = (wUpper - wLower) * 0.1
        Dim i As Integer
        Dim GainSign As Single = 1
        Dim Freq As Single
        Dim Gain As Single

        ' Starting one step below wLower makes the first loop pass evaluate wLower itself. Because
        ' GainSign starts at 1, a negative gain at wLower ends the scan there and returns wLower.
        Freq = wLower - FreqStep
        For i = 0 To 10
            Freq += FreqStep
            Gain = CalculateWcoPhaseGain(Freq).Gain
            If (Gain * GainSign) < 0 Then
                Exit For
            Else
                GainSign = Gain
            End If
        Next i
        ' When no flip is seen, Freq has advanced ten steps and equals wUpper, give or take
        ' rounding in Single.
        Return Freq
    End Function

    ''' <summary>
    ''' The same stepped scan as FindCrossoverFreq, but it looks for a sign change in the shifted
    ''' phase rather than in the gain.
    ''' </summary>
    Private Function FindWcoAtPM0(wLower As Single, wUpper As Single) As Single
        Dim FreqStep As Single = (wUpper - wLower) * 0.1
        Dim i As Integer
        Dim PhaseSign As Single = 1
        Dim Freq As Single
        Dim Phase As Single
        Freq = wLower - FreqStep
        For i = 0 To 10
            Freq += FreqStep
            Phase = CalculateWcoPhaseGain(Freq).Phase
            If (Phase * PhaseSign) < 0 Then
                Exit For
            Else
                PhaseSign = Phase
            End If
        Next i
        Return Freq
    End Function

    ''' <summary>
    ''' Evaluates the loop transfer function at one angular frequency w, in rad/s. The result holds
    ''' the phase shifted to be measured from ±180 degrees, and the gain in dB. It reads the
    ''' selected device's inductor for _loopNumber, the capacitor banks, the board parasitics, the
    ''' MOSFET choices and the shared PID, filter and loadline fields.
    ''' </summary>
    Private Function CalculateWcoPhaseGain(w As Single) As stBode
        Dim Bode As stBode
        ' Unit scaling: nudInductor times 1e-9 gives henries, and nudDCR times 1e-3 gives ohms.
        Dim Vcomp As Single = (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudInductor) * 0.000000001
        Dim Rcomp As Single = (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudDCR) * 0.001
        Dim numPhases As Single = CSng(numberOfPhases)
        Dim C10 As Single
        Dim ESL0 As Single
        Dim ESR0 As Single
        Dim C11 As Single
        Dim ESL1 As Single
        Dim ESR1 As Single
        Dim C12 As Single
        Dim ESL2 As Single
        Dim ESR2 As Single
        Dim C13 As Single
        Dim ESL3 As Single
        Dim ESR3 As Single
        ' An empty bank gets a small placeholder capacitance and no parasitics. Its impedance is
        ' later replaced by 1e8 Ω, so it acts as an open circuit.
        If CSng(nudBank1Quantity.Value) = 0 Then
            C10 = 10 ^ -10
            ESL0 = 0
            ESR0 = 0
        Else
            ' Parts in a bank are in parallel, so capacitance is multiplied by the quantity while
            ' ESL and ESR are divided by it.
            C10 = (nudBank1Cap.Value * 0.000001) * CSng(nudBank1Quantity.Value)
            ESL0 = (nudBank1ESL.Value * 0.000000000001) / CSng(nudBank1Quantity.Value)
            ESR0 = (nudBank1ESR.Value * 0.001) / CSng(nudBank1Quantity.Value)
        End If
        If CSng(nudBank2Quantity.Value) = 0 Then
            C11 = 10 ^ -10
            ESL1 = 0
            ESR1 = 0
        Else
            C11 = (nudBank2Cap.Value * 0.000001) * CSng(nudBank2Quantity.Value)
            ESL1 = (nudBank2ESL.Value * 0.000000000001) / CSng(nudBank2Quantity.Value)
            ESR1 = (nudBank2ESR.Value * 0.001) / CSng(nudBank2Quantity.Value)
        End If
        If CSng(nudBank3Quantity.Value) = 0 Then
            C12 = 10 ^ -10
            ESL2 = 0
            ESR2 = 0
        Else
            C12 = (nudBank3Cap.Value * 0.000001) * CSng(nudBank3Quantity.Value)
            ESL2 = (nudBank3ESL.Value * 0.000000000001) / CSng(nudBank3Quantity.Value)
            ESR2 = (nudBank3ESR.Value * 0.001) / CSng(nudBank3Quantity.Value)
        End If
        If CSng(nudBank4Quantity.Value) = 0 Then
            C13 = 10 ^ -10
            ESL3 = 0
            ESR3 = 0
        Else
            C13 = (nudBank4Cap.Value * 0.000001) * CSng(nudBank4Quantity.Value)
            ESL3 = (nudBank4ESL.Value * 0.000000000001) / CSng(nudBank4Quantity.Value)
            ESR3 = (nudBank4ESR.Value * 0.001) / CSng(nudBank4Quantity.Value)
        End If

        Dim RpcbBoard As Single = (nudRpcb.Value * 0.001)
        Dim LpcbBoard As Single = nudLpcb.Value * 0.000000000001
        Dim Vin As Single = CSng(nudVin.Value)
        Dim Vout As Single = CSng(nudVout.Value)
        ' The duty cycle is approximated as Vout/Vin, so nudVin must not be zero.
        Dim Dmax As Single = Vout / Vin
        Dim Rhs As Single = (hsMosfet(cboHsMosfet.SelectedIndex).Rds * 0.001)
        Dim Rls As Single = (lsMosfet(cboLsMosfet.SelectedIndex).Rds * 0.001)
        ' Conduction resistance is the duty-weighted mix of high-side and low-side Rds, shared
        ' across the phases. For example, 1 V from 12 V with 5 mΩ and 2 mΩ over 2 phases gives
        ' (0.0833·0.005 + 0.9167·0.002)/2, which is about 1.125 mΩ.
        Dim Rq As Single = ((Dmax * Rhs) + ((1 - Dmax) * Rls)) / numPhases
        Dim Lph_div_N As Single = Vcomp / numPhases
        Dim RLph_div_N As Single = Rcomp / numPhases
        Dim Lph As Single = Vcomp
        Dim RLph As Single = Rcomp

        Dim Iss As Double = 24000000
        Dim Fss As Double = Iss
        Dim Fclk As Double = 96000000
        Dim Wsw As Double = 2 * Math.PI * Fclk
        Dim Fcs As Double = 10000000
        Dim Wcs As Double = 2 * Math.PI * Fcs
        Dim Wvf As Double = 2 * Math.PI * loadlineBW * 1000
        Dim Fvm As Double = 1000000
        Dim Wvm As Double = 2 * Math.PI * Fvm
        Dim Rvid As Double
        If loadlineEn = True Then
            Rvid = loadline * 0.001
        Else
            Rvid = 0
        End If
        Dim gmVm As Double = 1.0000000000000001E-07
        Dim Rdsadctz As Double = Lph_div_N / (RLph_div_N * gmVm)
        Dim Rvsns As Double = 1 / (Lph / RLph)
        ' Rdsadctz·gmVm reduces to L/R, so Cout equals the inductor's R/L in rad/s, the same value
        ' as Rvsns.
        Dim Cout As Double = 1 / (Rdsadctz * gmVm)
        Dim Vsns As Double = 2
        Dim Vtrip As Double = 512
        Dim Tdelay As Double = 10 / Fclk
        Dim Tdrv As Double = 3.0000000000000004E-08
        Dim Tss As Double = 1 / (2 * Fss)
        ' The total feedback delay is 10/96 MHz plus 30 ns plus 1/(2·24 MHz), about 155 ns. At 100
        ' kHz this lags the loop by about 5.6 degrees through GfbDelay.
        Dim Gm_50 As Double = Tdelay + Tdrv + Tss
        Dim Flpf As Double = 10000000
        Dim Wlpf As Double = 2 * Math.PI * Flpf

        Dim Wlpf1 As Double = 2 * Math.PI * lpf1
        Dim Wlpf2 As Double = 2 * Math.PI * lpf2
        Dim CO As Complex
        Dim ZC1 As Complex
        Dim ZC2 As Complex
        Dim ZC3 As Complex
        Dim ZC4 As Complex
        Dim ZC34 As Complex = New Complex(0, 0)
        Dim ZC12 As Complex = New Complex(0, 0)
        Dim Zpcb As Complex
        Dim PLANT As Complex = New Complex(0, 0)
        Dim Yin As Complex = New Complex(0, 0)
        Dim Vout_div_Vici As Complex = New Complex(0, 0)
        Dim Z_vf As Complex = New Complex(0, 0)
        Dim Z_Vici As Complex = New Complex(0, 0)
        Dim GfbDelay As Complex
        Dim Vout_Div_D As Complex
        Dim Z_Vicv As Complex = New Complex(0, 0)
        Dim Haccv_Delay As Complex = New Complex(0, 0)
        Dim GvmOL As Complex
        Dim C_I As Complex = New Complex(0, 0)
        Dim ZV_accv_Closed As Complex = New Complex(0, 0)
        Dim Gcomp As Complex = New Complex(0, 0)
        Dim phaseTmp As Single
        Dim gainTmp As Single

        Dim s As Complex = New Complex(0, w)
        Dim IssInv As Complex = New Complex(1 / Iss, 0)
        'Initialize PID gains
        Kp = Kp
        Dim PIDIntegr As Complex = IssInv / ki
        Dim PIDdiv As Complex = IssInv * Kd
        Dim PIDIntegr_Div_s As Complex = New Complex(0, 0)
        ' After these steps the compensator is Kp + Iss·ki/s + s·Kd/Iss. This means ki must be
        ' nonzero, and the integral term dominates at low w.
        PIDIntegr_Div_s = 1 / (s * PIDIntegr)
        Dim PIDDiv_Mul_s As Complex = New Complex(0, 0)
        PIDDiv_Mul_s = s * PIDdiv
        Gcomp = Kp + PIDIntegr_Div_s + PIDDiv_Mul_s
        'Initialize HPF gain
        Dim GainHPF As Complex = New Complex(0, 0)
        ' Both factors are first-order poles of the form 1/(1 + s/ω), placed at lpf1 Hz and lpf2
        ' Hz, which are converted to rad/s.
        GainHPF = 1 / (1 + (s / Wlpf1))
        Dim GainHPF1 As Complex
        GainHPF1 = 1 / (1 + (s / Wlpf2))
        'Calculate CO= Rds/N+s(L/N)         ' Rds/N assumes dcr(on the plus node) and rds(minus node)
        '                                            ' are equal, which is a standard assumption.
        CO = New Complex(Rq + RLph_div_N, w * Lph_div_N)

        'Calculate the impedance of each capacitor bank
        If CSng(nudBank1Quantity.Value) <> 0 Then
            ' Series ESR, ESL and capacitance of the bank: ESR + jωESL + 1/(jωC).
            ZC1 = ESR0 + s * ESL0 + 1 / (s * C10)
        Else
            ZC1 = New Complex(100000000, 0)
        End If

        If CSng(nudBank2Quantity.Value) <> 0 Then
            ZC2 = ESR1 + s * ESL1 + 1 / (s * C11)
        Else
            ZC2 = New Complex(100000000, 0)
        End If

        If CSng(nudBank3Quantity.Value) <> 0 Then
            ZC3 = ESR2 + s * ESL2 + 1 / (s * C12)
        Else
            ZC3 = New Complex(100000000, 0)
        End If

        If CSng(nudBank4Quantity.Value) <> 0 Then
            ZC4 = ESR3 + s * ESL3 + 1 / (s * C13)
        Else
            ZC4 = New Complex(100000000, 0)
        End If

        ' Banks 1 and 2 are combined in parallel on the near node, and banks 3 and 4 on the far
        ' node. Zpcb is the series board path between the two nodes.
        ZC12 = ZC1 * ZC2 / (ZC1 + ZC2)
        ZC34 = ZC3 * ZC4 / (ZC3 + ZC4)
        Zpcb = New Complex(RpcbBoard, w * LpcbBoard)

        'Calculate PLANT
        PLANT = ZC12 * ZC34 / ((Zpcb + ZC34) * (CO + ZC12) + CO * ZC12)
        ' PLANT above is the voltage ratio from the phase source, through CO, to the far node. Yin
        ' is the current drawn from that source per volt, equal to 1/(CO + ZC12 ∥ (Zpcb + ZC34)).
        Yin = (ZC12 + Zpcb + ZC34) / (CO * (ZC12 + Zpcb + ZC34) + ZC12 * (Zpcb + ZC34))

        'Calculate the Output Voltage
        Vout_div_Vici = Rvid * ((1 + s / Rvsns) / (1 + s / Cout)) * (Wvf / (Wvf + s))
        ' Impedance seen at the far node with the source shorted: ZC34 in parallel with Zpcb + (CO
        ' ∥ ZC12). This is the open-loop output impedance.
        Z_vf = ZC34 * (Zpcb * (CO + ZC12) + CO * ZC12) / ((ZC34 + Zpcb) * (CO + ZC12) + CO * ZC12)
        ' For current injected at the far node, this is the fraction that returns through Zpcb and
        ' then through CO rather than through ZC12.
        Z_Vici = (1 - Z_vf / ZC34) * ZC12 / (ZC12 + CO)

        'Calculate all of the Closed Loop Open Loop Gains
        GfbDelay = New Complex(Math.Cos(w * Gm_50), -Math.Sin(w * Gm_50))
        Vout_Div_D = New Complex(1 / Vout, 0)
        ' Haccv_Delay and Z_Vicv are first-order poles at 10 MHz.
        Z_Vicv = Wcs / (Wcs + s)
        Haccv_Delay = Wlpf / (Wlpf + s)

        'Calculate the Current Share V/V Closed Loop Open Loop Gain
        GvmOL = New Complex(Fsw * 1000 / Fclk, 0)
        ' Forward path: the fixed 2·512 scaling, the delay, the three filter poles, and the PID
        ' compensator.
        C_I = (Vsns * Vtrip) * GfbDelay * Haccv_Delay * Z_Vicv * GainHPF * GainHPF1 * Gcomp
        ' Forward gain through PLANT, closed by the loadline path through Yin. When loadline is
        ' off, Rvid is 0, so Vout_div_Vici is 0 and the denominator is exactly 1.
        ZV_accv_Closed = C_I * GvmOL * Vin * PLANT / (1 + C_I * GvmOL * Vin * Yin * Vout_div_Vici)
        phaseTmp = 180 / Math.PI * Math.Atan2(ZV_accv_Closed.Imaginary, ZV_accv_Closed.Real)
        ' Atan2 returns (-180, 180], so this branch takes every non-positive angle and the other
        ' branch every positive one. The result is the loop phase measured from ±180 degrees,
        ' which is why its signed value at crossover is the phase margin. Example: -135 becomes
        ' 45, and +30 becomes -150.
        If phaseTmp <= 0 And phaseTmp >= -360 Then
            phaseTmp += 180
        Else
            phaseTmp = phaseTmp - 180
        End If
        ' At unity magnitude the dB gain is 0, which is where the sweep's sign test finds
        ' crossover.
        gainTmp = CSng(20 * Math.Log10(Complex.Abs(ZV_accv_Closed)))
        Bode.Phase = phaseTmp
        Bode.Gain = gainTmp
        Return Bode
    End Function

    ''' <summary>
    ''' Rebuilds the same loop model as CalculateWcoPhaseGain at w and stores two magnitudes at
    ''' index: the open-loop output impedance in ZoutOL and the closed-loop output impedance in
    ''' ZoutGain. It also raises ZoutOLMax and ZoutMax when a new peak is seen.
    ''' </summary>
    Private Sub CalculateZout(index As Integer, w As Single)
        Dim Vcomp As Single
        Dim Rcomp As Single

        ' Loop 0 uses the first loop's inductor values; any other _loopNumber uses the second
        ' loop's.
        If _loopNumber = 0 Then
            Vcomp = (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudInductor) * 0.000000001
            Rcomp = (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudDCR) * 0.001
        Else
            Vcomp = (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudInductor) * 0.000000001
            Rcomp = (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudDCR) * 0.001
        End If
        Dim numPhases As Single = CSng(numberOfPhases)
        Dim C10 As Single
        Dim ESL0 As Single
        Dim ESR0 As Single
        Dim C11 As Single
        Dim ESL1 As Single
        Dim ESR1 As Single
        Dim C12 As Single
        Dim ESL2 As Single
        Dim ESR2 As Single
        Dim C13 As Single
        Dim ESL3 As Single
        Dim ESR3 As Single
        If CSng(nudBank1Quantity.Value) = 0 Then
            C10 = 10 ^ -10
            ESL0 = 0
            ESR0 = 0
        Else
            C10 = (nudBank1Cap.Value * 0.000001) * CSng(nudBank1Quantity.Value)
            ESL0 = (nudBank1ESL.Value * 0.000000000001) / CSng(nudBank1Quantity.Value)
            ESR0 = (nudBank1ESR.Value * 0.001) / CSng(nudBank1Quantity.Value)
        End If
        If CSng(nudBank2Quantity.Value) = 0 Then
            C11 = 10 ^ -10
            ESL1 = 0
            ESR1 = 0
        Else
            C11 = (nudBank2Cap.Value * 0.000001) * CSng(nudBank2Quantity.Value)
            ESL1 = (nudBank2ESL.Value * 0.000000000001) / CSng(nudBank2Quantity.Value)
            ESR1 = (nudBank2ESR.Value * 0.001) / CSng(nudBank2Quantity.Value)
        End If
        If CSng(nudBank3Quantity.Value) = 0 Then
            C12 = 10 ^ -10
            ESL2 = 0
            ESR2 = 0
        Else
            C12 = (nudBank3Cap.Value * 0.000001) * CSng(nudBank3Quantity.Value)
            ESL2 = (nudBank3ESL.Value * 0.000000000001) / CSng(nudBank3Quantity.Value)
            ESR2 = (nudBank3ESR.Value * 0.001) / CSng(nudBank3Quantity.Value)
        End If
        If CSng(nudBank4Quantity.Value) = 0 Then
            C13 = 10 ^ -10
            ESL3 = 0
            ESR3 = 0
        Else
            C13 = (nudBank4Cap.Value * 0.000001) * CSng(nudBank4Quantity.Value)
            ESL3 = (nudBank4ESL.Value * 0.000000000001) / CSng(nudBank4Quantity.Value)
            ESR3 = (nudBank4ESR.Value * 0.001) / CSng(nudBank4Quantity.Value)
        End If

        Dim RpcbBoard As Single = (nudRpcb.Value * 0.001)
        Dim LpcbBoard As Single = nudLpcb.Value * 0.000000000001
        Dim Vin As Single = CSng(nudVin.Value)
        Dim Vout As Single = CSng(nudVout.Value)
        Dim Dmax As Single = Vout / Vin
        Dim Rhs As Single = (hsMosfet(cboHsMosfet.SelectedIndex).Rds * 0.001)
        Dim Rls As Single = (lsMosfet(cboLsMosfet.SelectedIndex).Rds * 0.001)
        Dim Rq As Single = ((Dmax * Rhs) + ((1 - Dmax) * Rls)) / numPhases
        Dim Lph_div_N As Single = Vcomp / numPhases
        Dim RLph_div_N As Single = Rcomp / numPhases
        Dim Lph As Single = Vcomp
        Dim RLph As Single = Rcomp

        Dim Iss As Double = 24000000
        Dim Fss As Double = Iss
        Dim Fclk As Double = 96000000
        Dim Wsw As Double = 2 * Math.PI * Fclk
        Dim Fcs As Double = 10000000
        Dim Wcs As Double = 2 * Math.PI * Fcs
        Dim Wvf As Double = 2 * Math.PI * loadlineBW * 1000
        Dim Fvm As Double = 1000000
        Dim Wvm As Double = 2 * Math.PI * Fvm
        Dim Rvid As Double
        If loadlineEn = True Then
            Rvid = loadline * 0.001
        Else
            Rvid = 0
        End If
        Dim gmVm As Double = 1.0000000000000001E-07
        Dim Rdsadctz As Double = Lph_div_N / (RLph_div_N * gmVm)
        Dim Rvsns As Double = 1 / (Lph / RLph)
        Dim Cout As Double = 1 / (Rdsadctz * gmVm)
        Dim Vsns As Double = 2
        Dim Vtrip As Double = 512
        Dim Tdelay As Double = 10 / Fclk
        Dim Tdrv As Double = 3.0000000000000004E-08
        Dim Tss As Double = 1 / (2 * Fss)
        Dim Gm_50 As Double = Tdelay + Tdrv + Tss
        Dim Flpf As Double = 10000000
        Dim Wlpf As Double = 2 * Math.PI * Flpf

        Dim Wlpf1 As Double = 2 * Math.PI * lpf1
        Dim Wlpf2 As Double = 2 * Math.PI * lpf2
        Dim CO As Complex
        Dim ZC1 As Complex
        Dim ZC2 As Complex
        Dim ZC3 As Complex
        Dim ZC4 As Complex
        Dim ZC34 As Complex = New Complex(0, 0)
        Dim ZC12 As Complex = New Complex(0, 0)
        Dim Zpcb As Complex
        Dim PLANT As Complex = New Complex(0, 0)
        Dim Yin As Complex = New Complex(0, 0)
        Dim Vout_div_Vici As Complex = New Complex(0, 0)
        Dim Z_vf As Complex = New Complex(0, 0)
        Dim Z_Vici As Complex = New Complex(0, 0)
        Dim GfbDelay As Complex
        Dim Vout_Div_D As Complex
        Dim Z_Vicv As Complex = New Complex(0, 0)
        Dim Haccv_Delay As Complex = New Complex(0, 0)
        Dim GvmOL As Complex
        Dim C_I As Complex = New Complex(0, 0)
        Dim Gcomp As Complex = New Complex(0, 0)

        Dim s As Complex = New Complex(0, w)
        Dim IssInv As Complex = New Complex(1 / Iss, 0)
        'Initialize PID gains
        Kp = Kp
        Dim PIDIntegr As Complex = IssInv / ki
        Dim PIDdiv As Complex = IssInv * Kd
        Dim PIDIntegr_Div_s As Complex = New Complex(0, 0)
        PIDIntegr_Div_s = 1 / (s * PIDIntegr)
        Dim PIDDiv_Mul_s As Complex = New Complex(0, 0)
        PIDDiv_Mul_s = s * PIDdiv
        Gcomp = Kp + PIDIntegr_Div_s + PIDDiv_Mul_s
        'Initialize HPF gain
        Dim GainHPF As Complex = New Complex(0, 0)
        GainHPF = 1 / (1 + (s / Wlpf1))
        Dim GainHPF1 As Complex
        GainHPF1 = 1 / (1 + (s / Wlpf2))

        'Calculate CO= Rds/N+s(L/N)         ' Rds/N assumes dcr(on the plus node) and rds(minus node)
        '                                            ' are equal, which is a standard assumption.
        CO = New Complex(Rq + RLph_div_N, w * Lph_div_N)


        'Calculate the impedance of each capacitor bank
        If CSng(nudBank1Quantity.Value) <> 0 Then
            ZC1 = ESR0 + s * ESL0 + 1 / (s * C10)
        Else
            ZC1 = New Complex(100000000, 0)
        End If

        If CSng(nudBank2Quantity.Value) <> 0 Then
            ZC2 = ESR1 + s * ESL1 + 1 / (s * C11)
        Else
            ZC2 = New Complex(100000000, 0)
        End If

        If CSng(nudBank3Quantity.Value) <> 0 Then
            ZC3 = ESR2 + s * ESL2 + 1 / (s * C12)
        Else
            ZC3 = New Complex(100000000, 0)
        End If

        If CSng(nudBank4Quantity.Value) <> 0 Then
            ZC4 = ESR3 + s * ESL3 + 1 / (s * C13)
        Else
            ZC4 = New Complex(100000000, 0)
        End If

        ZC12 = ZC1 * ZC2 / (ZC1 + ZC2)
        ZC34 = ZC3 * ZC4 / (ZC3 + ZC4)
        Zpcb = New Complex(RpcbBoard, w * LpcbBoard)

        'Calculate PLANT
        PLANT = ZC12 * ZC34 / ((Zpcb + ZC34) * (CO + ZC12) + CO * ZC12)
        Yin = (ZC12 + Zpcb + ZC34) / (CO * (ZC12 + Zpcb + ZC34) + ZC12 * (Zpcb + ZC34))

        'Calculate the Output Voltage
        Vout_div_Vici = Rvid * ((1 + s / Rvsns) / (1 + s / Cout)) * (Wvf / (Wvf + s))
        Z_vf = ZC34 * (Zpcb * (CO + ZC12) + CO * ZC12) / ((ZC34 + Zpcb) * (CO + ZC12) + CO * ZC12)
        Z_Vici = (1 - Z_vf / ZC34) * ZC12 / (ZC12 + CO)

        'Calculate all of the Closed Loop Open Loop Gains
        GfbDelay = New Complex(Math.Cos(w * Gm_50), -Math.Sin(w * Gm_50))
        Vout_Div_D = New Complex(1 / Vout, 0)
        Z_Vicv = Wcs / (Wcs + s)
        Haccv_Delay = Wlpf / (Wlpf + s)

        'Calculate the Current Share V/V Closed Loop Open Loop Gain
        GvmOL = New Complex(Fsw * 1000 / Fclk, 0)
        C_I = (Vsns * Vtrip) * GfbDelay * Haccv_Delay * Z_Vicv * GainHPF * GainHPF1 * Gcomp

        'Calculate Zout
        ZoutOL(index) = Complex.Abs(Z_vf)
        ' Running peak across the sweep, valid only because CalculateBodePhaseGain zeroes the
        ' maxima first.
        If ZoutOL(index) > ZoutOLMax Then
            ZoutOLMax = ZoutOL(index)
        End If

        Dim tmp1 As Complex = New Complex(0, 0)
        Dim tmp2 As Complex = New Complex(0, 0)
        Dim tmp3 As Complex = New Complex(0, 0)
        ' The numerator combines the passive Z_vf with the two loop paths that act on the load
        ' current: through Z_Vici and PLANT, and through Yin and the loadline gain.
        tmp1 = Z_vf + Z_Vici * PLANT * GvmOL * C_I * Vout_div_Vici * Vin + Yin * GvmOL * C_I * Vout_div_Vici * Vin * Z_vf
        ' The denominator is 1 plus the loop gain through PLANT, plus the loop gain through Yin
        ' and the loadline. With loadline off it is 1 + C_I·GvmOL·Vin·PLANT.
        tmp2 = PLANT * GvmOL * C_I * Vin + Yin * GvmOL * C_I * Vout_div_Vici * Vin + 1
        tmp3 = tmp1 / tmp2

        ZoutGain(index) = Complex.Abs(tmp3)
        If ZoutGain(index) > ZoutMax Then
            ZoutMax = ZoutGain(index)
        End If
    End Sub

    ''' <summary>
    ''' Handles each repaint of picBodePlot. DrawGridLines clears to white, so it must run before
    ''' the curves are drawn or it would erase them.
    ''' </summary>
    Private Sub picBodePlot_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles picBodePlot.Paint
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        DrawGridLines(e.Graphics)
        DrawPhaseGainCurve(e.Graphics)
    End Sub

    ''' <summary>
    ''' Draws the frame, axis labels and grid. The frame is inset by fixed margins, and its width is
    ''' split into three log decades from 1 kHz to 1 MHz. Its height is split into ten steps,
    ''' covering -50 to 50 dB and -180 to 180 degrees.
    ''' </summary>
    Private Sub DrawGridLines(gBode As Graphics)
        'Create grid
        Dim leftMargin As Single = 35
        Dim rightMargin As Single = 40
        Dim bottomMargin As Single = 35
        Dim topMargin As Single = 20
        Dim VerticalSpacing As Single
        Dim HorizontalSpacing As Single
        Dim LevelSpacing As Single
        Dim dash As Single() = {3.0F, 3.0F}
        Dim p As Pen = New Pen(Color.DimGray, 1) 'Draw Horizontal Grid Lines
        p.DashStyle = Drawing2D.DashStyle.Custom
        p.DashPattern = dash
        Dim pDashRed As Pen = New Pen(Color.Red, 1) 'Draw Horizontal Grid Lines
        pDashRed.DashStyle = Drawing2D.DashStyle.Custom
        pDashRed.DashPattern = dash
        Dim pDot As Pen = New Pen(Color.DarkGray, 1)
        Dim pSDot As Pen = New Pen(Color.Gray, 1)
        Dim pRectangle As Pen = New Pen(Color.Black, 1)
        Dim i, j, k As Integer
        Dim VerticalStep As Integer
        Dim DecadeStep As Integer
        Dim fontLevel As Font = New Font("Arial", 8, FontStyle.Regular)
        Dim fontDecade As Font = New Font("Arial", 8, FontStyle.Regular)
        Dim fontTitle As Font = New Font("Arial", 9, FontStyle.Bold)
        Dim LowerX As Integer
        Dim format As New StringFormat

        format.Alignment = StringAlignment.Center
        format.LineAlignment = StringAlignment.Center

        'Clear and redraw the Bode Axis
        gBode.Clear(Color.White)
        'Draw Horizontal Axis line
        gBode.DrawLine(pRectangle, leftMargin, topMargin, picBodePlot.Width - rightMargin, topMargin)
        gBode.DrawLine(pRectangle, leftMargin, picBodePlot.Height - bottomMargin, picBodePlot.Width - rightMargin, picBodePlot.Height - bottomMargin)
        'Draw Vertical Axis line
        gBode.DrawLine(pRectangle, leftMargin, picBodePlot.Height - bottomMargin, leftMargin, topMargin)
        gBode.DrawLine(pRectangle, picBodePlot.Width - rightMargin, topMargin, picBodePlot.Width - rightMargin, picBodePlot.Height - bottomMargin)

        'Calculate required scale values
        VerticalSpacing = picBodePlot.Height - (bottomMargin + topMargin)
        HorizontalSpacing = picBodePlot.Width - (leftMargin + rightMargin)
        ' Ten vertical steps give 11 label rows, each worth 10 dB or 36 degrees.
        VerticalStep = CInt(VerticalSpacing / 10)
        DecadeStep = CInt(HorizontalSpacing / 3)
        k = picBodePlot.Height - bottomMargin
        ' Negative values are drawn a few pixels further left to leave room for the minus sign.
        For j = -5 To 5
            If j < 0 Then
                gBode.DrawString(j * 10, fontLevel, Brushes.Green, 13, k - 6) 'Label Vertical Level
            Else
                gBode.DrawString(j * 10, fontLevel, Brushes.Green, 17, k - 6)
            End If
            k -= VerticalStep
        Next
        gBode.DrawString("Bode Plot", fontTitle, Brushes.Black, leftMargin + CInt(HorizontalSpacing / 2) - 30, 3)
        ' Rotating 270 degrees and then translating makes the label read bottom to top, centred on
        ' the left edge at mid-height.
        gBode.RotateTransform(270)
        gBode.TranslateTransform(9, topMargin + (CInt(VerticalSpacing / 2)), Drawing2D.MatrixOrder.Append)
        gBode.DrawString("Gain (dB)", fontLevel, Brushes.Green, 0, 0, format)
        ' Resetting is needed so later text and lines are not drawn rotated.
        gBode.ResetTransform()
        gBode.RotateTransform(90)
        gBode.TranslateTransform(picBodePlot.Width - 10, topMargin + CInt(VerticalSpacing / 2), Drawing2D.MatrixOrder.Append)
        gBode.DrawString("Phase (deg)", fontLevel, Brushes.Magenta, 0, 0, format)
        gBode.ResetTransform()
        k = picBodePlot.Height - bottomMargin
        ' The phase scale sits on the right, using the same row positions as the gain labels.
        For j = -5 To 5
            'Draw vertical level text
            gBode.DrawString(j * 36, fontLevel, Brushes.Magenta, picBodePlot.Width - rightMargin + 3, k - 6)
            k -= VerticalStep
        Next

        'Draw decade grid lines
        LevelSpacing = HorizontalSpacing / 3
        ' Only the two inner decade boundaries are drawn; the outer ones are the frame.
        j = leftMargin + LevelSpacing
        For i = 0 To 1
            gBode.DrawLine(pSDot, j, picBodePlot.Height - bottomMargin, j, topMargin)
            j += CInt(LevelSpacing)
        Next

        'Draw the logarithmic grid lines within each decade
        For i = 0 To 2
            j = leftMargin + CInt(LevelSpacing * i)
            For k = 2 To 9
                ' Minor lines sit at log10(k) of a decade's width. With 200 px per decade, k=2
                ' lands about 60 px in and k=5 about 140 px in.
                LowerX = j + CInt(Math.Log10(k) * LevelSpacing)
                gBode.DrawLine(pDot, LowerX, picBodePlot.Height - bottomMargin, LowerX, topMargin)
            Next
        Next

        'Draw horizontal label
        k = leftMargin - 6
        j = picBodePlot.Height - bottomMargin + 5
        ' Labels 1K, 10K and 100K are placed at the decade starts, and 1M follows at the right
        ' edge.
        For i = 0 To 2
            'Label Text
            gBode.DrawString((10 ^ i) & "K", fontLevel, Brushes.Black, k, j)
            k += DecadeStep - 3
        Next
        gBode.DrawString("1M", fontLevel, Brushes.Black, k, j)
        gBode.DrawString("Freq (Hz)", fontDecade, Brushes.Black, leftMargin + CInt(HorizontalSpacing / 2) - 20, j + 10)
        'Level grid lines
        Dim LP1, RP1 As Point 'Start and End of Line
        'Calculate first level point
        LP1 = New Point(leftMargin + 3, picBodePlot.Height - bottomMargin)
        RP1 = New Point(picBodePlot.Width - rightMargin - 3, picBodePlot.Height - bottomMargin)
        Dim LP2, RP2 As Point
        LP2 = New Point(LP1.X, (LP1.Y - VerticalStep))
        RP2 = New Point(RP1.X, (LP1.Y - VerticalStep))

        ' The nine interior level lines, starting one step above the bottom. The fifth is
        ' mid-height, at 0 dB and 0 degrees, and is drawn dashed red. In the shifted phase, 0
        ' degrees is where the raw phase is ±180.
        For i = 1 To 9
            If i = 5 Then
                gBode.DrawLine(pDashRed, LP2, RP2)
            Else
                gBode.DrawLine(p, LP2, RP2) 'Draw baseline
            End If
            LP2.Y -= VerticalStep
            RP2.Y -= VerticalStep
        Next
        ' The pens, fonts and format created here are disposed. The Graphics belongs to the paint
        ' event and is not disposed.
        p.Dispose()
        pDashRed.Dispose()
        pDot.Dispose()
        pSDot.Dispose()
        pRectangle.Dispose()
        fontLevel.Dispose()
        fontDecade.Dispose()
        fontTitle.Dispose()
        format.Dispose()
    End Sub

End Class
