' Converts the PID and pole register codes on the control into a displayed gain, zero frequencies
' and pole frequencies, and computes the Bode analysis of the modelled multiphase buck loop. Each
' Pid2* routine first shifts a code by an offset that depends on the phase count. It then decodes
' the code as an exponent and a mantissa, computing (4+m)·2^(e−offset), and writes the result into
' a display control. The Bode button resets the crossover and margin sentinels, then sweeps 271
' frequencies through CalculateBodePhaseGain. That sweep fills the shared bodeGain, bodePhase,
' ZoutOL and ZoutGain arrays by index, along with their maxima. CalculateWcoPhaseGain and
' CalculateZout each rebuild the same plant and controller model from the form's inputs at a
' single frequency.
Imports System.Math
Imports System.Numerics

Partial Public Class AcadiaR2PIDUC
    Inherits System.Windows.Forms.UserControl

#Region "Private Functions"

    ''' <summary>
    ''' Adds a phase-count offset to a pole code, using the class field numberOfPhases rather than a
    ''' parameter. One phase, or any count outside 1–8, leaves the code unchanged. For example, 6
    ''' phases turn 15 into 20.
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
        Return value
    End Function

    ''' <summary>
    ''' Subtracts 0, 2, 3, 4, 5, 5, 6, 6 for 1–8 phases. The parameter shadows the field of the same
    ''' name, and other counts pass the value through. For example, 4 phases map code 40 to 36.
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
    ''' Kd uses a larger offset than Kp: 4 for two phases, rising to 12 for eight. Counts outside
    ''' 1–8 return the value unchanged.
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
    ''' Uses the same table as ScaleUpKpole with the sign reversed, so
    ''' ScaleDownKpole(ScaleUpKpole(x), numberOfPhases) returns x when the argument equals the
    ''' field.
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
    ''' Shows the proportional gain in dB. The scaled-down Kp code becomes six binary characters:
    ''' the first four give the exponent e and the last two the mantissa m, so the gain is
    ''' (4+m)·2^(e−11). For example, e=11 and m=0 give 4, shown as round(20·log10 4) = 12 dB.
    ''' </summary>
    Private Sub Pid2Gain()
        Dim kp_bin As String
        Dim m, e As Single
        Dim gain As Single

        kp_bin = Int2Bin(ScaleDownKp(nudKp.Value, numberOfPhases), 6)
        e = Bin2Int(kp_bin.Substring(0, 4), False)
        m = Bin2Int(kp_bin.Substring(4, 2), False)
        gain = ((4 + m) * 2 ^ (e - 11))
        SetValue(nudPoleZeroGain, Round(20 * Log10(gain)))
    End Sub

    ''' <summary>
    ''' Places the two PID zeros in kHz. The Kp, Ki and Kd codes are decoded as in Pid2Gain, with
    ''' exponent offsets 11, 21 and 8; Ki is not phase-scaled. Fs here holds the 24 MHz clock
    ''' period, not a rate.
    ''' </summary>
    Private Sub Pid2Zero()
        Dim kp_bin, ki_bin, kd_bin As String
        Dim m, e As Single
        Dim kpGain, kiGain, kdGain As Single
        Dim zero1, zero2 As Single
        Dim Fs, wz1, wz2, wz3 As Single

        kp_bin = Int2Bin(ScaleDownKp(nudKp.Value, numberOfPhases), 6)
        e = Bin2Int(kp_bin.Substring(0, 4), False)
        m = Bin2Int(kp_bin.Substring(4, 2), False)
        kpGain = ((4 + m) * 2 ^ (e - 11))

        ki_bin = Int2Bin(CInt(nudKi.Value), 6)
        e = Bin2Int(ki_bin.Substring(0, 4), False)
        m = Bin2Int(ki_bin.Substring(4, 2), False)
        kiGain = ((4 + m) * 2 ^ (e - 21))

        kd_bin = Int2Bin(ScaleDownKd(nudKd.Value, numberOfPhases), 6)
        e = Bin2Int(kd_bin.Substring(0, 4), False)
        m = Bin2Int(kd_bin.Substring(4, 2), False)
        kdGain = ((4 + m) * 2 ^ (e - 8))

        Fs = 1 / 24000000 ' SMCLK period (24MHz)
        ' wz1 and wz2 hold the integral and derivative time terms. The zeros are the roots of
        ' wz3·x² + wz1·x + 1 = 0, once wz1 is rewritten below as the linear coefficient.
        wz1 = Fs / kiGain
        wz2 = Fs * kdGain
        wz3 = 4 * PI ^ 2 * wz1 * wz2
        wz1 = -kpGain * wz1 * 2 * PI
        ' Applies the quadratic formula with c = 1. Abs keeps the square root real, so a negative
        ' discriminant yields two real values built from its magnitude rather than complex roots.
        zero1 = ((-wz1 - Sqrt(Abs(wz1 * wz1 - 4 * wz3))) / (2 * wz3))
        zero2 = ((-wz1 + Sqrt(Abs(wz1 * wz1 - 4 * wz3))) / (2 * wz3))
        ' Any exception while rounding to kHz or writing the control falls back to 1, so a failure
        ' on one zero does not stop the other being shown.
        Try
            SetValue(nudZero1, Round(zero1 / 1000))
        Catch r_ex As Exception
            SetValue(nudZero1, CSng(1))
        End Try

        Try
            SetValue(nudZero2, Round(zero2 / 1000))
        Catch r_ex As Exception
            SetValue(nudZero2, CSng(1))
        End Try


    End Sub

    ''' <summary>
    ''' Converts the first pole code to kHz. Unlike the Kp path, it scales the code up and splits it
    ''' arithmetically: e = value/4 rounded down, m = value mod 4, kpole = (4+m)·2^(e−9), against a
    ''' 48 MHz rate.
    ''' </summary>
    Private Sub Pid2Pole1()
        Dim pole1 As Single
        Dim kpole, e, m As Single
        Dim Fs As Single

        Dim value As Integer = ScaleUpKpole(nudKpole1.Value)
        e = Floor(value / 4)
        m = value Mod 4
        kpole = ((4 + m) * 2 ^ (e - 9))
        Fs = 48000000 ' Modulation rate (48MHz)
        ' Real only while 4−4k−k² > 0, that is, kpole below about 0.83. For example, value 20
        ' gives e=5, m=0 and kpole=0.25, so the pole is 0.25·48e6/(π·1.714) ≈ 2.23 MHz, shown as
        ' 2229.
        pole1 = ((kpole * Fs / (PI * Sqrt(4 - 4 * kpole - kpole * kpole))))
        Try
            SetValue(nudPole1, Round(pole1 / 1000))
        Catch r_ex As Exception
            SetValue(nudPole1, CSng(1))
        End Try

    End Sub

    ''' <summary>
    ''' Decodes like Pid2Pole1 but with exponent offset 8 and a 24 MHz rate, so the same code gives
    ''' twice the kpole at half the rate.
    ''' </summary>
    Private Sub Pid2Pole2()
        Dim pole2 As Single
        Dim kpole, e, m As Single
        Dim Fs As Single

        Dim value As Integer = ScaleUpKpole(nudKpole2.Value)
        e = Floor(value / 4)
        m = value Mod 4
        kpole = ((4 + m) * 2 ^ (e - 8))
        Fs = 24000000 ' SMCLK (24MHz)
        pole2 = ((kpole * Fs / (PI * Sqrt(4 - 4 * kpole - kpole * kpole))))
        Try
            SetValue(nudPole2, Round(pole2 / 1000))
        Catch r_ex As Exception
            SetValue(nudPole2, CSng(1))
        End Try

    End Sub

#End Region

#Region "Bode Plot"

    ''' <summary>
    ''' The −1 values are sentinels, and each output box shows a placeholder while its value is
    ''' still −1 after the sweep. The reset must come before CalculateBodePhaseGain, because the
    ''' margins are written only when a crossing is found.
    ''' </summary>
    Private Sub btnBodePlot_Click(sender As Object, e As EventArgs) Handles btnBodePlot.Click
        bodeCrossoverFreq = -1
        bodePhaseMargin = -1
        bodeGainMargin = -1

        CalculateBodePhaseGain()
        picBodePlot.Invalidate()  'Refresh Chart
        If bodeCrossoverFreq = -1 Then
            txtCrossOverFreq.Text = "---"
        Else
            ' The crossover is stored in Hz and shown in kHz with one decimal; for example, 45300
            ' Hz becomes 45.3.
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

    End Sub

    ''' <summary>
    ''' Sweeps 271 frequencies, fills the result arrays by index, and records the first gain
    ''' crossover and the first phase crossing. The prev_ values start at 1, but index 0 is excluded
    ''' from both tests, so a crossing needs two computed samples.
    ''' </summary>
    Private Sub CalculateBodePhaseGain()
        Dim i, point As Integer
        Dim w(270) As Double
        Dim prev_BodeGain As Single = 1
        Dim prev_BodePhase As Single = 1
        Dim cross As Boolean = False

        'Frequency range for the Bode Plot: from 1kHz to 1MHz
        point = 0
        ' Each decade has 90 points: its start, then 89 linear steps of a tenth of that start. For
        ' example, decade i=1 runs 10, 11, … 99 kHz. Three decades fill indices 0–269, index 270
        ' adds 1 MHz, and all values are in rad/s.
        For i = 0 To 2
            w(point) = 1000 * 10 ^ i * 2 * PI
            point += 1
            For j = 1 To 89
                w(point) = (1000 * 10 ^ i + 100 * 10 ^ i * j) * 2 * PI
                point += 1
            Next
        Next
        w(270) = 10 ^ 6 * 2 * PI


        Dim structBodePointer As stBode

        'Calculate Open-Loop and Closed-Loop Output Impedance
        bodeCrossoverFreq = -1
        ' The maxima restart at 0 so they reflect only this sweep, and CalculateZout raises them.
        ZoutMax = 0
        ZoutOLMax = 0


        For i = 0 To 270
            ' Called with the same index i, so ZoutOL and ZoutGain line up with bodeGain,
            ' bodePhase and w.
            CalculateZout(i, w(i))

            ' Get PHASE and GAIN value for each frequency point
            structBodePointer = CalculateWcoPhaseGain(w(i))
            bodePhase(i) = structBodePointer.Phase
            bodeGain(i) = structBodePointer.Gain


            ' Only the first 0 dB crossing is taken, because bodeCrossoverFreq is no longer -1 after
            ' it. The phase margin is the shifted phase there, that is, its distance from -180
            ' degrees.
            If bodeGain(i) * prev_BodeGain < 0 And i > 0 And bodeCrossoverFreq = -1 Then
                ' The refinement lands within a tenth of the grid spacing. Near 2 kHz the spacing
                ' is 100 Hz, so the result is within 10 Hz. Dividing by 2π gives the value in Hz.
                Dim wcross As Single = FindCrossoverFreq(w(i - 1), w(i))
                bodeCrossoverFreq = wcross / (2 * PI)
                bodePhaseMargin = CalculateWcoPhaseGain(wcross).Phase
            End If
            prev_BodeGain = bodeGain(i)

            ' The shifted phase changes sign where the loop phase passes ±180°. The gain margin is
            ' the negated loop gain in dB at that point, and cross stops later crossings from
            ' overwriting it.
            If bodePhase(i) * prev_BodePhase < 0 And cross = False And i > 0 Then
                Dim w0 As Single = FindWcoAtPM0(w(i - 1), w(i))
                bodeGainMargin = -CalculateWcoPhaseGain(w0).Gain
                cross = True
            End If
            prev_BodePhase = bodePhase(i)
        Next
    End Sub


    ''' <summary>
    ''' Scans 11 evenly spaced points from wLower to wUpper and returns the first whose gain sign
    ''' differs from the one before; prevPhase actually holds the previous gain. Because it starts
    ''' at 1, a negative gain at wLower returns wLower, and with no sign change the scan ends at
    ''' wUpper, up to Single rounding.
    ''' </summary>
    Private Function FindCrossoverFreq(ByVal wLower As Single, ByVal wUpper As Single) As Single
        Dim wStep As Single = (wUpper - wLower) * 0.1 ' 10% of the step
        Dim i As Integer
        Dim currGain As Single
        Dim prevPhase As Single = 1
        Dim w As Single = wLower - wStep
        For i = 0 To 10
            w = w + wStep
            currGain = CalculateWcoPhaseGain(w).Gain
            If currGain * prevPhase < 0 Then
                Exit For
            End If
            prevPhase = currGain
        Next
        Return w
    End Function

    ''' <summary>
    ''' Runs the same 11-point scan as FindCrossoverFreq, but on the shifted phase, returning where
    ''' it first changes sign.
    ''' </summary>
    Private Function FindWcoAtPM0(ByVal wLower As Single, ByVal wUpper As Single) As Single
        Dim wStep As Single = (wUpper - wLower) * 0.1 ' 10% of the step
        Dim i As Integer
        Dim currPhase As Single
        Dim prevPhase As Single = 1
        Dim w As Single = wLower - wStep
        For i = 0 To 10
            w = w + wStep
            currPhase = CalculateWcoPhaseGain(w).Phase
            If currPhase * prevPhase < 0 Then
                Exit For
            End If
            prevPhase = currPhase
        Next
        Return w
    End Function



    ''' <summary>
    ''' Evaluates the loop gain T at one frequency w in rad/s and returns its magnitude in dB and
    ''' its shifted phase. It re-reads the form's inputs and the shared fields (Kp, ki, Kd, Fsw,
    ''' lpf1, lpf2, loadline settings) on every call. CalculateZout builds the same model
    ''' separately, so a change here must be mirrored there.
    ''' </summary>
    Private Function CalculateWcoPhaseGain(ByVal w As Single) As stBode
        Dim Lm, Rl, Qn, lp_ind, rp_dcr, Ldcr, Rdcr As Single
        Dim Cxa, La, ESRa, Cxb, Lb, ESRb, Cxc, Lc, ESRc, Cxd, Ld, ESRd As Single
        Dim Rpcb, Lpcb As Single
        Dim Vin, Vout, d, Rhs, Rls, Rd As Single
        Dim Idc_loadline, TON_delay As Double
        Dim phaseDeg, gainDb As Single
        Dim jw, Ts, pid, lpf1Gain, lpf2Gain, Zl, Zb1, Zb2, Zb3, Zb4, Zb12, Zb34, Zpcb As Complex
        Dim Gvd, Gid, Hll, Gdelay, adcPole, drvPole, Kpwm, Gc, Tloop As Complex
        Dim structBode As stBode

        ' -----------------------------
        ' PARAMETERS FOR ZOUT CALCULATIONS
        ' -----------------------------
        Lm = CSng(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudInductor * 0.000000001)
        ' The inductor and DCR values for the selected device and loop are converted from nH and
        ' mΩ to H and Ω.
        Rl = CSng(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudDCR * 0.001)
        Qn = CSng(numberOfPhases)

        Dim n1 As Single = CSng(nudBank1Quantity.Value)
        Dim n2 As Single = CSng(nudBank2Quantity.Value)
        Dim n3 As Single = CSng(nudBank3Quantity.Value)
        Dim n4 As Single = CSng(nudBank4Quantity.Value)

        ' A bank of n parts in parallel has n times the capacitance and 1/n of the ESL and ESR;
        ' for example, 4 × 22 µF at 2 mΩ each gives 88 µF and 0.5 mΩ. An empty bank gets a tiny
        ' placeholder capacitance, but its impedance is later fixed at 1e8 Ω, so the placeholder
        ' never enters the result.
        If n1 = 0 Then
            Cxa = 0.0000000001
            La = 0
            ESRa = 0
        Else
            Cxa = CDbl(nudBank1Cap.Value) * 0.000001 * n1
            La = CDbl(nudBank1ESL.Value) * 0.000000000001 / n1
            ESRa = CDbl(nudBank1ESR.Value) * 0.001 / n1
        End If

        If n2 = 0 Then
            Cxb = 0.0000000001
            Lb = 0
            ESRb = 0
        Else
            Cxb = CDbl(nudBank2Cap.Value) * 0.000001 * n2
            Lb = CDbl(nudBank2ESL.Value) * 0.000000000001 / n2
            ESRb = CDbl(nudBank2ESR.Value) * 0.001 / n2
        End If

        If n3 = 0 Then
            Cxc = 0.0000000001
            Lc = 0
            ESRc = 0
        Else
            Cxc = CDbl(nudBank3Cap.Value) * 0.000001 * n3
            Lc = CDbl(nudBank3ESL.Value) * 0.000000000001 / n3
            ESRc = CDbl(nudBank3ESR.Value) * 0.001 / n3
        End If

        If n4 = 0 Then
            Cxd = 0.0000000001
            Ld = 0
            ESRd = 0
        Else
            Cxd = CDbl(nudBank4Cap.Value) * 0.000001 * n4
            Ld = CDbl(nudBank4ESL.Value) * 0.000000000001 / n4
            ESRd = CDbl(nudBank4ESR.Value) * 0.001 / n4
        End If


        ' -----------------------------
        ' Effect of PCB, LP Filter and Gate Driver Delay
        ' -----------------------------
        Rpcb = CDbl(nudRpcb.Value) * 0.001 ' Ohm
        Lpcb = CDbl(nudLpcb.Value) * 0.000000000001 'H
        Vin = CSng(nudVin.Value)
        Vout = CSng(nudVout.Value)
        ' Duty ratio of an ideal buck. Rd weights the high-side and low-side on-resistance by
        ' their conduction time and divides by the phase count, since the phases run in parallel.
        d = Vout / Vin
        Rhs = hsMosfet(cboHsMosfet.SelectedIndex).Rds * 0.001
        Rls = lsMosfet(cboLsMosfet.SelectedIndex).Rds * 0.001
        Rd = (d * Rhs + (1 - d) * Rls) / Qn

        ' With the phases in parallel, the effective inductance and DCR are the per-phase values
        ' divided by Qn.
        lp_ind = Lm / Qn
        rp_dcr = Rl / Qn

        Ldcr = Lm
        Rdcr = Rl

        ' -----------------------------
        ' PARAMETERS FOR CONTROL LOOP
        ' -----------------------------
        Dim Fclk As Double = 24000000 ' SMCLK
        Dim Fsample As Double = Fclk
        Dim Fdpwm As Double = 96000000
        Dim Fadc As Double = 10000000
        Dim wadc As Double = 2 * PI * Fadc
        Dim wll As Double = 2 * PI * loadlineBW * 1000
        ' With the loadline disabled, Idc_loadline is 0, so Hll is 0 and the inner current term
        ' drops out of Tloop and Zcl.
        If loadlineEn Then
            Idc_loadline = loadline * 0.001
        Else
            Idc_loadline = 0
        End If
        Dim Csense As Double = 100 * 0.000000001
        ' Rsense makes Rsense·Csense = lp_ind/rp_dcr = Lm/Rl, so wp_sense equals wz_dcr and the
        ' DCR-sense zero and pole cancel, leaving Hll = Idc_loadline·wll/(wll+jw).
        Dim Rsense As Double = lp_ind / (rp_dcr * Csense)
        Dim wz_dcr As Double = 1 / (Ldcr / Rdcr)
        Dim wp_sense As Double = 1 / (Rsense * Csense)
        Dim Kdpwm As Double = 2
        Dim Kadc As Double = 512
        Dim Tdpwm As Double = 10 / Fdpwm
        Dim Tgate As Double = 30 * 0.000000001
        Dim Tadc As Double = 1 / (2 * Fsample)
        ' The total delay is about 104.2 ns DPWM + 30 ns gate + 20.8 ns ADC ≈ 155 ns. Gdelay =
        ' e^(−jωT) then costs about 5.6° at 100 kHz.
        TON_delay = Tdpwm + Tgate + Tadc
        Dim Fdrv As Double = 10000000
        Dim wdrv As Double = 2 * PI * Fdrv
        Dim wlpf1 As Double = 2 * PI * lpf1
        Dim wlpf2 As Double = 2 * PI * lpf2

        ' ----------------------------------------
        ' Open loop transfer function calculation
        ' ----------------------------------------
        ' Calculating controller
        jw = New Complex(0, w)
        Ts = New Complex(1 / Fclk, 0)
        Kp = Kp
        ' The integral term ki/(jw·Ts) and the derivative term Kd·jw·Ts use the 24 MHz clock
        ' period as the sample time.
        pid = Kp + 1 / (jw * (Ts / ki)) + jw * (Ts * Kd) 'PID Controller
        lpf1Gain = 1 / (1 + jw / wlpf1) ' LP Filters used to limit the impact
        lpf2Gain = 1 / (1 + jw / wlpf2) ' of the very high gain at the switching frequency.
        Zl = New Complex(Rd + rp_dcr, w * lp_ind)
        'ESR & ESL effect on OL gain
        If n1 = 0 Then
            ' 1e8 Ω stands for an open bank; two open banks in parallel still leave 5e7 Ω.
            Zb1 = New Complex(1 * 10 ^ 8, 0) 'Impedance of bulk caps (open if 0 caps used)
        Else
            Zb1 = ESRa + jw * La + 1 / (jw * Cxa)
        End If
        If n2 = 0 Then
            Zb2 = New Complex(1 * 10 ^ 8, 0)
        Else
            Zb2 = ESRb + jw * Lb + 1 / (jw * Cxb)
        End If
        If n3 = 0 Then
            Zb3 = New Complex(1 * 10 ^ 8, 0)
        Else
            Zb3 = ESRc + jw * Lc + 1 / (jw * Cxc)
        End If
        If n4 = 0 Then
            Zb4 = New Complex(1 * 10 ^ 8, 0)
        Else
            Zb4 = ESRd + jw * Ld + 1 / (jw * Cxd)
        End If

        Zb12 = Zb1 * Zb2 / (Zb1 + Zb2) 'Impedance of CB1 and CB2
        Zb34 = Zb3 * Zb4 / (Zb3 + Zb4) 'Impedance of CB3 and CB4
        Zpcb = New Complex(Rpcb, w * Lpcb) 'Board resistance and inductance
        ' Ladder model: Zl in series from the switch node, Zb12 to ground, then Zpcb in series to
        ' Zb34 at the output. Gvd is output voltage per switch-node voltage. Gid is inductor
        ' current per switch-node voltage, that is, 1/(Zl + Zb12 ∥ (Zpcb+Zb34)).
        Gvd = Zb12 * Zb34 / ((Zpcb + Zb34) * (Zl + Zb12) + Zl * Zb12)
        Gid = (Zb12 + Zpcb + Zb34) / (Zl * (Zb12 + Zpcb + Zb34) + Zb12 * (Zpcb + Zb34))
        Hll = Idc_loadline * ((1 + jw / wz_dcr) / (1 + jw / wp_sense)) * (wll / (wll + jw))
        Gdelay = New Complex(Cos(w * TON_delay), -Sin(w * TON_delay))
        adcPole = wadc / (wadc + jw)
        drvPole = wdrv / (wdrv + jw)
        ' Fsw is in kHz, and this PWM gain is taken relative to the 96 MHz DPWM clock.
        Kpwm = New Complex(Fsw * 1000 / Fdpwm, 0)
        Gc = (Kdpwm * Kadc) * Gdelay * drvPole * adcPole * lpf1Gain * lpf2Gain * pid
        ' The voltage loop, with the loadline current feedback closed inside it.
        Tloop = Gc * Kpwm * Vin * Gvd / (1 + Gc * Kpwm * Vin * Gid * Hll)

        phaseDeg = 180 / PI * Atan2(Tloop.Imaginary, Tloop.Real)
        ' Atan2 returns −180° to 180°, so the lower bound always holds. The phase is shifted by
        ' 180° to read as distance from −180°: raw −135° gives 45°, and raw +170° gives −10°.
        If phaseDeg <= 0 And phaseDeg >= -360 Then
            phaseDeg += 180
        Else
            phaseDeg -= 180
        End If
        gainDb = 20 * Log10(Complex.Abs(Tloop))

        'Collect value for bode plot
        structBode.Phase = phaseDeg
        structBode.Gain = gainDb

        Return structBode
    End Function

    ''' <summary>
    ''' Evaluates the open-loop and closed-loop output impedance magnitudes at w, stores them at
    ''' index in ZoutOL and ZoutGain, and raises ZoutOLMax and ZoutMax. Loop 0 selects
    ''' LoopNumber(0), and any other value selects LoopNumber(1).
    ''' </summary>
    Private Sub CalculateZout(ByVal index As Integer, ByVal w As Single) ' Frequency in radians/s
        Dim Lm, Rl, Qn, lp_ind, rp_dcr, Ldcr, Rdcr As Single
        Dim Cxa, La, ESRa, Cxb, Lb, ESRb, Cxc, Lc, ESRc, Cxd, Ld, ESRd As Single
        Dim Rpcb, Lpcb As Single
        Dim Vin, Vout, d, Rhs, Rls, Rd As Single
        Dim Idc_loadline, TON_delay As Double
        Dim jw, Ts, pid, lpf1Gain, lpf2Gain, Zl, Zb1, Zb2, Zb3, Zb4, Zb12, Zb34, Zpcb As Complex
        Dim Gvd, Gid, Hll, Zoo, Gii, Gdelay, adcPole, drvPole, Kpwm, Gc As Complex

        ' Calculate total inductance and DCR, divided by number of phases, Inductor in H, DCR in Ohm
        If _loopNumber = 0 Then
            Lm = CSng(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudInductor * 0.000000001)
            Rl = CSng(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudDCR * 0.001)
        Else
            Lm = CSng(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudInductor * 0.000000001)
            Rl = CSng(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudDCR * 0.001)

        End If
        Qn = CSng(numberOfPhases)

        Dim n1 As Single = CSng(nudBank1Quantity.Value)
        Dim n2 As Single = CSng(nudBank2Quantity.Value)
        Dim n3 As Single = CSng(nudBank3Quantity.Value)
        Dim n4 As Single = CSng(nudBank4Quantity.Value)

        If n1 = 0 Then
            Cxa = 0.0000000001
            La = 0
            ESRa = 0
        Else
            Cxa = CDbl(nudBank1Cap.Value) * 0.000001 * n1
            La = CDbl(nudBank1ESL.Value) * 0.000000000001 / n1
            ESRa = CDbl(nudBank1ESR.Value) * 0.001 / n1
        End If

        If n2 = 0 Then
            Cxb = 0.0000000001
            Lb = 0
            ESRb = 0
        Else
            Cxb = CDbl(nudBank2Cap.Value) * 0.000001 * n2
            Lb = CDbl(nudBank2ESL.Value) * 0.000000000001 / n2
            ESRb = CDbl(nudBank2ESR.Value) * 0.001 / n2
        End If

        If n3 = 0 Then
            Cxc = 0.0000000001
            Lc = 0
            ESRc = 0
        Else
            Cxc = CDbl(nudBank3Cap.Value) * 0.000001 * n3
            Lc = CDbl(nudBank3ESL.Value) * 0.000000000001 / n3
            ESRc = CDbl(nudBank3ESR.Value) * 0.001 / n3
        End If

        If n4 = 0 Then
            Cxd = 0.0000000001
            Ld = 0
            ESRd = 0
        Else
            Cxd = CDbl(nudBank4Cap.Value) * 0.000001 * n4
            Ld = CDbl(nudBank4ESL.Value) * 0.000000000001 / n4
            ESRd = CDbl(nudBank4ESR.Value) * 0.001 / n4
        End If


        ' -----------------------------
        ' Effect of PCB, LP Filter and Gate Driver Delay
        ' -----------------------------
        Rpcb = CDbl(nudRpcb.Value) * 0.001 ' Ohm
        Lpcb = CDbl(nudLpcb.Value) * 0.000000000001 'H
        Vin = CSng(nudVin.Value)
        Vout = CSng(nudVout.Value)
        d = Vout / Vin
        Rhs = hsMosfet(cboHsMosfet.SelectedIndex).Rds * 0.001
        Rls = lsMosfet(cboLsMosfet.SelectedIndex).Rds * 0.001
        Rd = (d * Rhs + (1 - d) * Rls) / Qn

        lp_ind = Lm / Qn
        rp_dcr = Rl / Qn

        Ldcr = Lm
        Rdcr = Rl

        ' -----------------------------
        ' PARAMETERS FOR CONTROL LOOP
        ' -----------------------------
        Dim Fclk As Double = 24000000 ' SMCLK
        Dim Fsample As Double = Fclk
        Dim Fdpwm As Double = 96000000
        Dim Fadc As Double = 10000000
        Dim wadc As Double = 2 * PI * Fadc
        Dim wll As Double = 2 * PI * loadlineBW * 1000
        If loadlineEn Then
            Idc_loadline = loadline * 0.001
        Else
            Idc_loadline = 0
        End If
        Dim Csense As Double = 100 * 0.000000001
        Dim Rsense As Double = lp_ind / (rp_dcr * Csense)
        Dim wz_dcr As Double = 1 / (Ldcr / Rdcr)
        Dim wp_sense As Double = 1 / (Rsense * Csense)
        Dim Kdpwm As Double = 2
        Dim Kadc As Double = 512
        Dim Tdpwm As Double = 10 / Fdpwm
        Dim Tgate As Double = 30 * 0.000000001
        Dim Tadc As Double = 1 / (2 * Fsample)
        TON_delay = Tdpwm + Tgate + Tadc
        Dim Fdrv As Double = 10000000
        Dim wdrv As Double = 2 * PI * Fdrv
        Dim wlpf1 As Double = 2 * PI * lpf1
        Dim wlpf2 As Double = 2 * PI * lpf2

        ' ----------------------------------------
        ' Open loop transfer function calculation
        ' ----------------------------------------
        ' Calculating controller
        jw = New Complex(0, w)
        Ts = New Complex(1 / Fclk, 0)
        Kp = Kp
        pid = Kp + 1 / (jw * (Ts / ki)) + jw * (Ts * Kd) 'PID Controller
        lpf1Gain = 1 / (1 + jw / wlpf1) ' LP Filters used to limit the impact
        lpf2Gain = 1 / (1 + jw / wlpf2) ' of the very high gain at the switching frequency.
        Zl = New Complex(Rd + rp_dcr, w * lp_ind)
        'ESR & ESL effect on OL gain
        If n1 = 0 Then
            Zb1 = New Complex(1 * 10 ^ 8, 0) 'Impedance of bulk caps (open if 0 caps used)
        Else
            Zb1 = ESRa + jw * La + 1 / (jw * Cxa)
        End If
        If n2 = 0 Then
            Zb2 = New Complex(1 * 10 ^ 8, 0)
        Else
            Zb2 = ESRb + jw * Lb + 1 / (jw * Cxb)
        End If
        If n3 = 0 Then
            Zb3 = New Complex(1 * 10 ^ 8, 0)
        Else
            Zb3 = ESRc + jw * Lc + 1 / (jw * Cxc)
        End If
        If n4 = 0 Then
            Zb4 = New Complex(1 * 10 ^ 8, 0)
        Else
            Zb4 = ESRd + jw * Ld + 1 / (jw * Cxd)
        End If

        Zb12 = Zb1 * Zb2 / (Zb1 + Zb2) 'Impedance of CB1 and CB2
        Zb34 = Zb3 * Zb4 / (Zb3 + Zb4) 'Impedance of CB3 and CB4
        Zpcb = New Complex(Rpcb, w * Lpcb) 'Board resistance and inductance
        Gvd = Zb12 * Zb34 / ((Zpcb + Zb34) * (Zl + Zb12) + Zl * Zb12)
        Gid = (Zb12 + Zpcb + Zb34) / (Zl * (Zb12 + Zpcb + Zb34) + Zb12 * (Zpcb + Zb34))
        Hll = Idc_loadline * ((1 + jw / wz_dcr) / (1 + jw / wp_sense)) * (wll / (wll + jw))
        ' Zoo is Zb34 in parallel with Zpcb plus (Zl ∥ Zb12), which is the output impedance with
        ' the switch node held at zero.
        Zoo = Zb34 * (Zpcb * (Zl + Zb12) + Zl * Zb12) / ((Zb34 + Zpcb) * (Zl + Zb12) + Zl * Zb12) 'combination of sum/parallel forms
        ' The fraction of output current that flows through Zpcb rather than Zb34, then the share
        ' of it that divides into Zl rather than Zb12.
        Gii = (1 - Zoo / Zb34) * Zb12 / (Zb12 + Zl)
        Gdelay = New Complex(Cos(w * TON_delay), -Sin(w * TON_delay))
        adcPole = wadc / (wadc + jw)
        drvPole = wdrv / (wdrv + jw)
        Kpwm = New Complex(Fsw * 1000 / Fdpwm, 0)
        Gc = (Kdpwm * Kadc) * Gdelay * drvPole * adcPole * lpf1Gain * lpf2Gain * pid

        'Open-Loop Output Impedance
        ZoutOL(index) = CSng((Complex.Abs(Zoo)))
        If ZoutOL(index) > ZoutOLMax Then ZoutOLMax = ZoutOL(index)
        'Closed-Loop Output Impedance
        Dim ZclNum As Complex = Zoo + Gii * Gvd * Kpwm * Gc * Hll * Vin + Gid * Kpwm * Gc * Hll * Vin * Zoo
        ' With the loadline off, Hll is 0 and Zcl reduces to Zoo/(1 + Gvd·Kpwm·Gc·Vin), so the
        ' loop gain divides down the open-loop impedance.
        Dim ZclDen As Complex = Gvd * Kpwm * Gc * Vin + Gid * Kpwm * Gc * Hll * Vin + 1
        Dim Zcl As Complex = ZclNum / ZclDen
        ZoutGain(index) = CSng(Complex.Abs(Zcl))
        If ZoutGain(index) > ZoutMax Then ZoutMax = ZoutGain(index)

    End Sub

#End Region

End Class
