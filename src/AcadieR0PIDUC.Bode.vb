' Evaluates a small-signal model of a multiphase switching power stage with a digital PID loop at
' 271 frequencies from 1 kHz to 1 MHz, and draws the grid of the Bode plot for the result.
' CalculateBodePhaseGain runs the sweep. For each point it calls CalculateZout, which fills the
' open- and closed-loop output impedance arrays and their running maxima, then
' CalculateWcoPhaseGain, whose gain and phase it stores in bodeGain and bodePhase. Sign changes
' between neighbouring points are refined by FindCrossoverFreq and FindWcoAtPM0 to give the
' crossover frequency, phase margin and gain margin. Both model methods read the same controls and
' device settings, so their network and controller terms must be kept identical. picBodePlot_Paint
' clears and draws the grid before the curves.
Imports System.Numerics

Partial Public Class AcadieR0PIDUC
    Inherits System.Windows.Forms.UserControl

#Region "Variables & Declaration"

#End Region

    ''' <summary>
    ''' Fills the result arrays and the margin fields for the current inputs. It resets
    ''' bodeCrossoverFreq, ZoutMax and ZoutOLMax itself, so the running maxima kept by CalculateZout
    ''' start fresh on each sweep.
    ''' </summary>
    Private Sub CalculateBodePhaseGain()

        ' Angular frequencies in rad/s. Each decade from 1 kHz holds 90 linearly spaced points, so
        ' the spacing grows tenfold per decade: 1000, 1100 ... 9900 Hz, then 10000, 11000 ...
        ' 99000 Hz, then 100 kHz to 990 kHz. Index 270 closes the range at 1 MHz.
        Dim Wco(0 To 270) As Double
        Dim stBodeResult As stBode
        Dim GainPrevious As Single = 1
        Dim PhasePrevious As Single = 1
        Dim GainMarginFound As Boolean = False
        Dim indexPlot As Integer = 0

        For j = 0 To 2
            ' Decade start: j = 1 puts 10 kHz, about 62832 rad/s, at index 90.
            Wco(indexPlot) = 1000 * Math.Pow(10, j) * 2 * Math.PI
            indexPlot += 1

            For i = 1 To 89
                ' Step of 100·10^j Hz. For j = 0, i = 89 gives 1000 + 8900 = 9900 Hz, so the next
                ' decade start follows without overlap.
                Wco(indexPlot) = ((1000 * Math.Pow(10, j)) + (100 * Math.Pow(10, j) * i)) * 2 * Math.PI
                indexPlot += 1
            Next
        Next
        ' The loops fill indices 0 to 269, so the last point is set here.
        Wco(270) = 1000000 * 2 * Math.PI

        ' Zero marks the crossover as not yet found. The test below depends on this, so only the
        ' first 0 dB crossing is kept.
        bodeCrossoverFreq = 0
        ZoutMax = 0
        ZoutOLMax = 0

        For index = 0 To 270
            ' Must stay inside this loop: CalculateZout writes ZoutOL(index) and ZoutGain(index)
            ' for the same slot and raises the maxima reset above.
            CalculateZout(index, Wco(index))
            stBodeResult = CalculateWcoPhaseGain(Wco(index))
            bodePhase(index) = stBodeResult.Phase
            bodeGain(index) = stBodeResult.Gain

            'FIND BW
            If (bodeGain(index) * GainPrevious < 0 And index > 0 And bodeCrossoverFreq = 0) Then 'Crossover Frequency to close the loop
                ' Gain is in dB, so a negative product with the previous point means unity loop
                ' gain lies between Wco(index - 1) and Wco(index). GainPrevious starts at 1 and
                ' index > 0 excludes the first point, so Wco(index - 1) is always valid here.
                Dim crossOverFreq As Single
                crossOverFreq = FindCrossoverFreq(Wco(index - 1), Wco(index))
                ' FindCrossoverFreq returns rad/s. Dividing by 2π stores Hz, so 62832 rad/s
                ' becomes 10000 Hz.
                bodeCrossoverFreq = crossOverFreq / (2 * Math.PI)
                ' The phase is already shifted by 180 degrees, so its signed value at crossover
                ' is the phase margin.
                bodePhaseMargin = CalculateWcoPhaseGain(crossOverFreq).Phase
            End If
            ' Updated on every point, so each test compares adjacent samples.
            GainPrevious = bodeGain(index)

            ' The same sign-change test, applied to the shifted phase. The shifted value changes
            ' sign where the raw angle of the loop gain passes ±180 degrees, and also where it
            ' passes 0 degrees. The flag keeps only the first such point.
            If (bodePhase(index) * PhasePrevious < 0 And GainMarginFound = False And index > 0) Then
                Dim wcoAtphase0 As Single
                wcoAtphase0 = FindWcoAtPM0(Wco(index - 1), Wco(index))
                ' Negated so a loop gain of -6 dB at that frequency is reported as a 6 dB gain
                ' margin.
                bodeGainMargin = -CalculateWcoPhaseGain(wcoAtphase0).Gain
                GainMarginFound = True
            End If
            PhasePrevious = bodePhase(index)
        Next
    End Sub
    ''' <summary>
    ''' Steps across wLower to wUpper in tenths and returns the first sample whose gain in dB has
    ''' the opposite sign to the sample before it. It starts one step below wLower, so the first
    ''' sample is wLower itself. Index 0 to 10 gives 11 samples ending at wUpper, which is returned
    ''' if no sign change occurs. GainPrevious starts at 1, so a negative gain at wLower ends the
    ''' search at once. Example: 2π·5000 to 2π·5100 rad/s gives steps of about 62.8 rad/s, or 10 Hz.
    ''' </summary>
    Private Function FindCrossoverFreq(ByVal wLower As Single, ByVal wUpper As Single) As Single
        Dim increment As Single
        Dim Gain As Single
        Dim GainPrevious As Single = 1
        Dim index As Integer

        ' The result lies at the crossing or up to one step past it.
        increment = (wUpper - wLower) * 0.1
        FindCrossoverFreq = wLower - increment
        index = 0
        Do
            FindCrossoverFreq += increment
            Gain = CalculateWcoPhaseGain(FindCrossoverFreq).Gain
            If (Gain * GainPrevious < 0) Then
                Exit Do
            Else
                GainPrevious = Gain
            End If
            index += 1
        Loop While (index <= 10)
    End Function
    ''' <summary>
    ''' The same eleven-sample search as FindCrossoverFreq, applied to the shifted phase instead of
    ''' the gain. Because phasePrevious starts at 1, a negative phase at wLower returns wLower
    ''' immediately.
    ''' </summary>
    Private Function FindWcoAtPM0(ByVal wLower As Single, ByVal wUpper As Single) As Single
        Dim increment As Single
        Dim phase As Single
        Dim phasePrevious As Single = 1
        Dim index As Integer

        increment = (wUpper - wLower) * 0.1
        FindWcoAtPM0 = wLower - increment
        index = 0
        Do
            FindWcoAtPM0 += increment
            phase = CalculateWcoPhaseGain(FindWcoAtPM0).Phase
            If (phase * phasePrevious < 0) Then
                Exit Do
            Else
                phasePrevious = phase
            End If
            index += 1
        Loop While (index <= 10)
    End Function
    ''' <summary>
    ''' Returns the loop gain in dB and its phase shifted by 180 degrees at w, in rad/s. Every
    ''' component value is rebuilt from the controls on each call, so the sweep and both searches
    ''' use the current inputs. w must be above zero because the PID integral term and the capacitor
    ''' terms divide by s.
    ''' </summary>
    Private Function CalculateWcoPhaseGain(ByVal w As Single) As stBode
        'This function calculate X Hz freq point for the bode plot

        Dim result As stBode
        Dim phase As Single
        Dim gain As Single

        ' Device inputs are scaled to SI units: nH to H and mΩ to Ω.
        Dim Inductor As Single = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudInductor * 1.0E-09
        Dim DCR As Single = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudDCR * 1.0E-03
        Dim Phases As Single = numberOfPhases

        ' Inputs are in µF, pH and mΩ per part. n parts in parallel multiply the capacitance by n
        ' and divide ESL and ESR by n.
        Dim QuantityBank1 As Single = nudBank1Quantity.Value
        Dim CoutBank1 As Single
        Dim ESLBank1 As Single
        Dim ESRBank1 As Single

        Dim QuantityBank2 As Single = nudBank2Quantity.Value
        Dim CoutBank2 As Single
        Dim ESLBank2 As Single
        Dim ESRBank2 As Single

        Dim QuantityBank3 As Single = nudBank3Quantity.Value
        Dim CoutBank3 As Single
        Dim ESLBank3 As Single
        Dim ESRBank3 As Single

        Dim QuantityBank4 As Single = nudBank4Quantity.Value
        Dim CoutBank4 As Single
        Dim ESLBank4 As Single
        Dim ESRBank4 As Single

        ' An empty bank still gets a nonzero capacitance, so no later division uses zero. Its
        ' impedance is replaced by a fixed value further down.
        If QuantityBank1 = 0 Then
            CoutBank1 = 1.0E-10
            ESLBank1 = 0
            ESRBank1 = 0
        Else
            CoutBank1 = nudBank1Cap.Value * 1.0E-06 * QuantityBank1
            ESLBank1 = nudBank1ESL.Value * 1.0E-12 / QuantityBank1
            ESRBank1 = nudBank1ESR.Value * 1.0E-03 / QuantityBank1
        End If

        If QuantityBank2 = 0 Then
            CoutBank2 = 1.0E-10
            ESLBank2 = 0
            ESRBank2 = 0
        Else
            CoutBank2 = nudBank2Cap.Value * 1.0E-06 * QuantityBank2
            ESLBank2 = nudBank2ESL.Value * 1.0E-12 / QuantityBank2
            ESRBank2 = nudBank2ESR.Value * 1.0E-03 / QuantityBank2
        End If

        If QuantityBank3 = 0 Then
            CoutBank3 = 1.0E-10
            ESLBank3 = 0
            ESRBank3 = 0
        Else
            CoutBank3 = nudBank3Cap.Value * 1.0E-06 * QuantityBank3
            ESLBank3 = nudBank3ESL.Value * 1.0E-12 / QuantityBank3
            ESRBank3 = nudBank3ESR.Value * 1.0E-03 / QuantityBank3
        End If

        If QuantityBank4 = 0 Then
            CoutBank4 = 1.0E-10
            ESLBank4 = 0
            ESRBank4 = 0
        Else
            CoutBank4 = nudBank4Cap.Value * 1.0E-06 * QuantityBank4
            ESLBank4 = nudBank4ESL.Value * 1.0E-12 / QuantityBank4
            ESRBank4 = nudBank4ESR.Value * 1.0E-03 / QuantityBank4
        End If

        ' Board resistance and inductance between the two capacitor groups, in mΩ and pH.
        Dim CbulkESR As Single = nudRpcb.Value * 1.0E-03
        Dim CbulkESL As Single = nudLpcb.Value * 1.0E-12
        Dim Vin As Single = nudVin.Value
        Dim Vout As Single = nudVout.Value
        'use start up duty cycle
        Dim startupDC As Single = Vout / Vin
        Dim RdsHS As Single = hsMosfet(cboHsMosfet.SelectedIndex).Rds * 0.001
        Dim RdsLS As Single = lsMosfet(cboLsMosfet.SelectedIndex).Rds * 0.001
        ' Switch resistance is weighted by the duty ratio Vout/Vin and shared across phases.
        ' Example: Vin 12 V and Vout 1.2 V give 0.1, so hsRdson = (0.1·RdsHS + 0.9·RdsLS)/Phases.
        Dim hsRdson As Single = (startupDC * RdsHS + (1 - startupDC) * RdsLS) / Phases
        ' Phases act in parallel, so inductance and DCR are divided by the phase count.
        Dim Inductor_Ph As Single = Inductor / Phases
        Dim DCR_Ph As Single = DCR / Phases
        Dim Inductance As Single = Inductor
        Dim RPhase As Single = DCR

#Region "Variables Declaration"

        ' Fixed timing constants in Hz. Fpk sets the PID time base and the PWM delay; Fclk sets
        ' the ADC delay and the PWM gain.
        Dim Fpk As Double = 24000000
        Dim Fbw_Pwr As Double = Fpk
        Dim Fclk As Double = 96000000
        Dim Wclk As Double = 2 * Math.PI * Fclk
        Dim Fsense As Double = 10000000
        Dim Wsense As Double = 2 * Math.PI * Fsense
        ' loadlineBW is taken in kHz.
        Dim Wloadline As Double = 2 * Math.PI * loadlineBW * 1000
        Dim Fbulkcap As Double = 1000000
        Dim Wbulkcap As Double = 2 * Math.PI * Fbulkcap
        Dim useLoadline As Double        'USE LOADLINE
        ' With the loadline disabled this is zero, which removes the DutyToCurrent path from the
        ' denominator of LoopGain.
        If loadlineEn Then
            useLoadline = loadline * 0.001
        Else
            useLoadline = 0
        End If
        Dim Zdyn As Double = 0.1 / 10 ^ 6
        ' Wzdyn reduces to DCR_Ph/Inductor_Ph, which equals Wdcr = DCR/Inductor, so the zero and
        ' the pole of LoadlineGain coincide up to rounding.
        Dim Wdyn As Double = Inductor_Ph / (DCR_Ph * Zdyn)
        Dim Wdcr As Double = 1 / (Inductance / RPhase)
        Dim Wzdyn As Double = 1 / (Wdyn * Zdyn)
        Dim Kadc As Double = 2
        Dim Kdpwm As Double = 512
        Dim tADC As Double = 10 / Fclk
        Dim tDriver As Double = 3.0000000000000004E-08
        Dim tPWM As Double = 1 / (2 * Fbw_Pwr)
        ' ADC 10/96 MHz ≈ 104.2 ns, driver 30 ns and PWM 1/(2·24 MHz) ≈ 20.8 ns, about 155 ns in
        ' total.
        Dim tDelay As Double = tADC + tDriver + tPWM
        Dim Faaf As Double = 10000000
        Dim Waaf As Double = 2 * Math.PI * Faaf
        ' lpf1 and lpf2 are taken in Hz.
        Dim Wlpf1 As Double = 2 * Math.PI * lpf1
        Dim Wlpf2 As Double = 2 * Math.PI * lpf2

#End Region

#Region "Transfer Function @ Wco Calculation"

#Region "Complex Variables Declaration"

        Dim s As Complex
        Dim Lphp_Ph As Complex
        Dim Cbank1 As Complex
        Dim Cbank2 As Complex
        Dim Cbank3 As Complex
        Dim Cbank4 As Complex
        Dim Cbank34 As Complex
        Dim Cbank12 As Complex
        Dim Rpcb_Lpcb As Complex
        Dim DutyToVout As Complex
        Dim DutyToCurrent As Complex
        Dim LoadlineGain As Complex
        Dim ZoutOpenLoop As Complex
        Dim CurrentDivider As Complex
        Dim DelayTerm As Complex
        Dim VoutScale As Complex
        Dim SenseFilter As Complex
        Dim AntiAliasFilter As Complex
        Dim Lpf1Filter As Complex
        Dim Lpf2Filter As Complex
        Dim PwmGain As Complex
        Dim ControllerGain As Complex
        Dim LoopGain As Complex
        Dim PID As Complex

#End Region

        ' Evaluating at s = jw turns each transfer function into its frequency response at w.
        s = New Complex(0, w) 'Must be declared before any complex number can be assigned

        ' With Ro = 1/Fpk, PID reduces to Kp + ki·Fpk/s + Kd·s/Fpk, so ki and Kd are scaled by the
        ' 24 MHz time base.
        Dim Ro As Complex = New Complex(1 / Fpk, 0)
        Dim PID_Ti As Complex
        PID_Ti = (Ro / ki)
        Dim PID_Td As Complex
        PID_Td = (Ro * Kd)
        Dim PID_Ti_C As Complex
        PID_Ti_C = 1 / (s * PID_Ti)
        Dim PID_Td_C As Complex
        PID_Td_C = (s * PID_Td)
        PID = Kp + PID_Ti_C + PID_Td_C

        ' First-order low-pass filters, each 3 dB down at its corner.
        Lpf1Filter = 1 / (1 + s / Wlpf1)
        Lpf2Filter = 1 / (1 + s / Wlpf2)

        ' Series impedance to the first capacitor node: duty-weighted switch resistance plus DCR,
        ' plus jωL, all taken per phase in parallel.
        Lphp_Ph = New Complex(hsRdson + DCR_Ph, w * Inductor_Ph)

        If QuantityBank1 = 0 Then
            Cbank1 = New Complex(1.0E+08, 0) ' for stability reasons the open loop is not allowed to be open {infinite to GND}
        Else
            ' Bank impedance is ESR + s·ESL + 1/(sC). An empty bank is set to 1e8 Ω real, so in
            ' parallel with its partner it has almost no effect.
            Cbank1 = ESRBank1 + s * ESLBank1 + (1 / (s * CoutBank1))
        End If
        If QuantityBank2 = 0 Then
            Cbank2 = New Complex(1.0E+08, 0)
        Else
            Cbank2 = ESRBank2 + s * ESLBank2 + (1 / (s * CoutBank2))
        End If
        If QuantityBank3 = 0 Then
            Cbank3 = New Complex(1.0E+08, 0)
        Else
            Cbank3 = ESRBank3 + s * ESLBank3 + (1 / (s * CoutBank3))
        End If
        If QuantityBank4 = 0 Then
            Cbank4 = New Complex(1.0E+08, 0)
        Else
            Cbank4 = ESRBank4 + s * ESLBank4 + (1 / (s * CoutBank4))
        End If

        ' Parallel combination Z1·Z2/(Z1 + Z2) of banks 1 and 2; the next line does banks 3 and 4.
        ' If both banks of a pair are empty, the pair becomes 5e7 Ω.
        Cbank12 = Cbank1 * Cbank2 / (Cbank1 + Cbank2)
        Cbank34 = Cbank3 * Cbank4 / (Cbank3 + Cbank4)

        ' Series impedance between the Cbank12 node and the Cbank34 node in the ladder formulas
        ' below.
        Rpcb_Lpcb = New Complex(CbulkESR, w * CbulkESL)

        ' Voltage ratio of a ladder with Lphp_Ph in series, Cbank12 to ground, Rpcb_Lpcb in series
        ' and Cbank34 to ground, taken across Cbank34.
        DutyToVout = Cbank12 * Cbank34 / ((Rpcb_Lpcb + Cbank34) * (Lphp_Ph + Cbank12) + Lphp_Ph * Cbank12)
        ' Equals 1/(Lphp_Ph + Cbank12 ∥ (Rpcb_Lpcb + Cbank34)), the current through Lphp_Ph per
        ' volt applied to the ladder.
        DutyToCurrent = (Cbank12 + Rpcb_Lpcb + Cbank34) / (Lphp_Ph * (Cbank12 + Rpcb_Lpcb + Cbank34) + Cbank12 * (Rpcb_Lpcb + Cbank34))
        ' useLoadline in Ω times the zero/pole pair and a first-order low-pass at Wloadline.
        LoadlineGain = useLoadline * ((1 + s / Wdcr) / (1 + s / Wzdyn)) * (Wloadline / (Wloadline + s))
        ' Impedance seen from the output: Cbank34 in parallel with Rpcb_Lpcb + (Lphp_Ph ∥
        ' Cbank12).
        ZoutOpenLoop = Cbank34 * (Rpcb_Lpcb * (Lphp_Ph + Cbank12) + Lphp_Ph * Cbank12) / ((Cbank34 + Rpcb_Lpcb) * (Lphp_Ph + Cbank12) + Lphp_Ph * Cbank12)
        CurrentDivider = (1 - ZoutOpenLoop / Cbank34) * Cbank12 / (Cbank12 + Lphp_Ph)
        ' e^(-jω·tDelay) has unit magnitude and a phase lag of ω·tDelay. At 100 kHz, 628318 rad/s
        ' × 155 ns ≈ 0.097 rad, about 5.6 degrees.
        DelayTerm = New Complex(Math.Cos(w * tDelay), -Math.Sin(w * tDelay))
        VoutScale = New Complex(1 / Vout, 0)
        SenseFilter = Wsense / (Wsense + s)
        AntiAliasFilter = Waaf / (Waaf + s)
        ' Fsw is taken in kHz. For 500 kHz the gain is 500000/96 MHz ≈ 0.0052.
        PwmGain = New Complex(Fsw * 1000 / Fclk, 0)
        ' Fixed ADC and DPWM factors 2·512 = 1024, times the delay, the two 10 MHz filters, the
        ' two low-pass filters and the PID.
        ControllerGain = (Kadc * Kdpwm) * DelayTerm * AntiAliasFilter * SenseFilter * Lpf1Filter * Lpf2Filter * PID

        ' The path through DutyToCurrent and LoadlineGain closes an inner loop, so the forward
        ' path is divided by 1 plus that path's gain. With the loadline disabled the denominator
        ' is exactly 1.
        LoopGain = ControllerGain * PwmGain * Vin * DutyToVout / (1 + ControllerGain * PwmGain * Vin * DutyToCurrent * LoadlineGain)

        ' Atan2 gives -180 to 180 degrees. The shift by 180 maps -135 to 45 and 170 to -10, so the
        ' value at the 0 dB crossing reads directly as phase margin.
        phase = 180 / Math.PI * Math.Atan2(LoopGain.Imaginary, LoopGain.Real)
        If phase <= 0 And phase >= -360 Then
            phase += 180
        Else
            phase -= 180
        End If
        ' Gain in dB, so 0 marks unity loop gain.
        gain = 20 * Math.Log10(Complex.Abs(LoopGain))

        result.Phase = phase
        result.Gain = gain
        Return result

#End Region

    End Function

    ''' <summary>
    ''' Rebuilds the same model as CalculateWcoPhaseGain at w. It stores the magnitude in Ω of the
    ''' open-loop output impedance in ZoutOL(index) and of the closed-loop output impedance in
    ''' ZoutGain(index), raising ZoutOLMax and ZoutMax as needed. It depends on the caller to reset
    ''' the maxima before a sweep; the sweep passes index 0 to 270.
    ''' </summary>
    Private Sub CalculateZout(ByVal index As Integer, ByVal w As Single)

        Dim Inductor As Single
        Dim DCR As Single

        ' Any loop number other than 0 reads the settings of loop 1.
        If _loopNumber = 0 Then
            Inductor = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudInductor * 1.0E-09
            DCR = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudDCR * 1.0E-03
        Else
            Inductor = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudInductor * 1.0E-09
            DCR = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudDCR * 1.0E-03
        End If
        Dim Phases As Single = numberOfPhases

        Dim QuantityBank1 As Single = nudBank1Quantity.Value
        Dim CoutBank1 As Single
        Dim ESLBank1 As Single
        Dim ESRBank1 As Single

        Dim QuantityBank2 As Single = nudBank2Quantity.Value
        Dim CoutBank2 As Single
        Dim ESLBank2 As Single
        Dim ESRBank2 As Single

        Dim QuantityBank3 As Single = nudBank3Quantity.Value
        Dim CoutBank3 As Single
        Dim ESLBank3 As Single
        Dim ESRBank3 As Single

        Dim QuantityBank4 As Single = nudBank4Quantity.Value
        Dim CoutBank4 As Single
        Dim ESLBank4 As Single
        Dim ESRBank4 As Single

        If QuantityBank1 = 0 Then
            CoutBank1 = 1.0E-10
            ESLBank1 = 0
            ESRBank1 = 0
        Else
            CoutBank1 = nudBank1Cap.Value * 1.0E-06 * QuantityBank1
            ESLBank1 = nudBank1ESL.Value * 1.0E-12 / QuantityBank1
            ESRBank1 = nudBank1ESR.Value * 1.0E-03 / QuantityBank1
        End If

        If QuantityBank2 = 0 Then
            CoutBank2 = 1.0E-10
            ESLBank2 = 0
            ESRBank2 = 0
        Else
            CoutBank2 = nudBank2Cap.Value * 1.0E-06 * QuantityBank2
            ESLBank2 = nudBank2ESL.Value * 1.0E-12 / QuantityBank2
            ESRBank2 = nudBank2ESR.Value * 1.0E-03 / QuantityBank2
        End If

        If QuantityBank3 = 0 Then
            CoutBank3 = 1.0E-10
            ESLBank3 = 0
            ESRBank3 = 0
        Else
            CoutBank3 = nudBank3Cap.Value * 1.0E-06 * QuantityBank3
            ESLBank3 = nudBank3ESL.Value * 1.0E-12 / QuantityBank3
            ESRBank3 = nudBank3ESR.Value * 1.0E-03 / QuantityBank3
        End If

        If QuantityBank4 = 0 Then
            CoutBank4 = 1.0E-10
            ESLBank4 = 0
            ESRBank4 = 0
        Else
            CoutBank4 = nudBank4Cap.Value * 1.0E-06 * QuantityBank4
            ESLBank4 = nudBank4ESL.Value * 1.0E-12 / QuantityBank4
            ESRBank4 = nudBank4ESR.Value * 1.0E-03 / QuantityBank4
        End If

        Dim CbulkESR As Single = nudRpcb.Value * 1.0E-03
        Dim CbulkESL As Single = nudLpcb.Value * 1.0E-12
        Dim Vin As Single = nudVin.Value
        Dim Vout As Single = nudVout.Value
        'use start up duty cycle
        Dim startupDC As Single = Vout / Vin
        Dim RdsHS As Single = hsMosfet(cboHsMosfet.SelectedIndex).Rds * 0.001
        Dim RdsLS As Single = lsMosfet(cboLsMosfet.SelectedIndex).Rds * 0.001
        Dim hsRdson As Single = (startupDC * RdsHS + (1 - startupDC) * RdsLS) / Phases
        Dim Inductor_Ph As Single = Inductor / Phases
        Dim DCR_Ph As Single = DCR / Phases
        Dim Inductance As Single = Inductor
        Dim RPhase As Single = DCR

#Region "Variables Declaration"

        Dim Fpk As Double = 24000000
        Dim Fbw_Pwr As Double = Fpk
        Dim Fclk As Double = 96000000
        Dim Wclk As Double = 2 * Math.PI * Fclk
        Dim Fsense As Double = 10000000
        Dim Wsense As Double = 2 * Math.PI * Fsense
        Dim Wloadline As Double = 2 * Math.PI * loadlineBW * 1000
        Dim Fbulkcap As Double = 1000000
        Dim Wbulkcap As Double = 2 * Math.PI * Fbulkcap
        Dim useLoadline As Double        'USE LOADLINE
        If loadlineEn Then
            useLoadline = loadline * 0.001
        Else
            useLoadline = 0
        End If
        Dim Zdyn As Double = 0.1 / 10 ^ 6
        Dim Wdyn As Double = Inductor_Ph / (DCR_Ph * Zdyn)
        Dim Wdcr As Double = 1 / (Inductance / RPhase)
        Dim Wzdyn As Double = 1 / (Wdyn * Zdyn)
        Dim Kadc As Double = 2
        Dim Kdpwm As Double = 512
        Dim tADC As Double = 10 / Fclk
        Dim tDriver As Double = 3.0000000000000004E-08
        Dim tPWM As Double = 1 / (2 * Fbw_Pwr)
        Dim tDelay As Double = tADC + tDriver + tPWM
        Dim Faaf As Double = 10000000
        Dim Waaf As Double = 2 * Math.PI * Faaf
        Dim Wlpf1 As Double = 2 * Math.PI * lpf1
        Dim Wlpf2 As Double = 2 * Math.PI * lpf2

#End Region

#Region "Output Impedance @ W Calculation"

        Dim s As Complex
        Dim Lphp_Ph As Complex
        Dim Cbank1 As Complex
        Dim Cbank2 As Complex
        Dim Cbank3 As Complex
        Dim Cbank4 As Complex
        Dim Cbank34 As Complex
        Dim Cbank12 As Complex
        Dim Rpcb_Lpcb As Complex
        Dim DutyToVout As Complex
        Dim DutyToCurrent As Complex
        Dim LoadlineGain As Complex
        Dim ZoutOpenLoop As Complex
        Dim CurrentDivider As Complex
        Dim DelayTerm As Complex
        Dim VoutScale As Complex
        Dim SenseFilter As Complex
        Dim AntiAliasFilter As Complex
        Dim Lpf1Filter As Complex
        Dim Lpf2Filter As Complex
        Dim PwmGain As Complex
        Dim ControllerGain As Complex
        Dim PID As Complex

        ' The terms from here on match CalculateWcoPhaseGain. A change made in one method must be
        ' copied to the other, or the impedance and Bode results will describe different circuits.
        s = New Complex(0, w)

        Dim Ro As Complex = New Complex(1 / Fpk, 0)
        Dim PID_Ti As Complex
        PID_Ti = (Ro / ki)
        Dim PID_Td As Complex
        PID_Td = (Ro * Kd)
        Dim PID_Ti_C As Complex
        PID_Ti_C = 1 / (s * PID_Ti)
        Dim PID_Td_C As Complex
        PID_Td_C = (s * PID_Td)
        PID = Kp + PID_Ti_C + PID_Td_C

        Lpf1Filter = 1 / (1 + s / Wlpf1)
        Lpf2Filter = 1 / (1 + s / Wlpf2)

        Lphp_Ph = New Complex(hsRdson + DCR_Ph, w * Inductor_Ph)

        If QuantityBank1 = 0 Then
            Cbank1 = New Complex(1.0E+08, 0) ' for stability reasons the open loop is not allowed to be open {infinite to GND}
        Else
            Cbank1 = ESRBank1 + s * ESLBank1 + (1 / (s * CoutBank1))
        End If
        If QuantityBank2 = 0 Then
            Cbank2 = New Complex(1.0E+08, 0)
        Else
            Cbank2 = ESRBank2 + s * ESLBank2 + (1 / (s * CoutBank2))
        End If
        If QuantityBank3 = 0 Then
            Cbank3 = New Complex(1.0E+08, 0)
        Else
            Cbank3 = ESRBank3 + s * ESLBank3 + (1 / (s * CoutBank3))
        End If
        If QuantityBank4 = 0 Then
            Cbank4 = New Complex(1.0E+08, 0)
        Else
            Cbank4 = ESRBank4 + s * ESLBank4 + (1 / (s * CoutBank4))
        End If

        Cbank12 = Cbank1 * Cbank2 / (Cbank1 + Cbank2)
        Cbank34 = Cbank3 * Cbank4 / (Cbank3 + Cbank4)

        Rpcb_Lpcb = New Complex(CbulkESR, w * CbulkESL)

        DutyToVout = Cbank12 * Cbank34 / ((Rpcb_Lpcb + Cbank34) * (Lphp_Ph + Cbank12) + Lphp_Ph * Cbank12)
        DutyToCurrent = (Cbank12 + Rpcb_Lpcb + Cbank34) / (Lphp_Ph * (Cbank12 + Rpcb_Lpcb + Cbank34) + Cbank12 * (Rpcb_Lpcb + Cbank34))
        LoadlineGain = useLoadline * ((1 + s / Wdcr) / (1 + s / Wzdyn)) * (Wloadline / (Wloadline + s))
        ZoutOpenLoop = Cbank34 * (Rpcb_Lpcb * (Lphp_Ph + Cbank12) + Lphp_Ph * Cbank12) / ((Cbank34 + Rpcb_Lpcb) * (Lphp_Ph + Cbank12) + Lphp_Ph * Cbank12)
        CurrentDivider = (1 - ZoutOpenLoop / Cbank34) * Cbank12 / (Cbank12 + Lphp_Ph)
        DelayTerm = New Complex(Math.Cos(w * tDelay), -Math.Sin(w * tDelay))
        VoutScale = New Complex(1 / Vout, 0)
        SenseFilter = Wsense / (Wsense + s)
        AntiAliasFilter = Waaf / (Waaf + s)
        PwmGain = New Complex(Fsw * 1000 / Fclk, 0)
        ControllerGain = (Kadc * Kdpwm) * DelayTerm * AntiAliasFilter * SenseFilter * Lpf1Filter * Lpf2Filter * PID

        ' Stored as a magnitude in Ω, not in dB.
        ZoutOL(index) = Complex.Abs(ZoutOpenLoop)
        If ZoutOL(index) > ZoutOLMax Then ZoutOLMax = ZoutOL(index)

        Dim ZoutNumerator As Complex
        Dim ZoutDenominator As Complex
        Dim ZoutClosedLoop As Complex

        ' With the loadline disabled, LoadlineGain is zero and this reduces to ZoutOpenLoop/(1 +
        ' T), where T = DutyToVout·PwmGain·ControllerGain·Vin. A loop gain of 10 at some frequency
        ' therefore cuts the output impedance there to 1/11 of its open-loop value.
        ZoutNumerator = ZoutOpenLoop + CurrentDivider * DutyToVout * PwmGain * ControllerGain * LoadlineGain * Vin + DutyToCurrent * PwmGain * ControllerGain * LoadlineGain * Vin * ZoutOpenLoop
        ZoutDenominator = DutyToVout * PwmGain * ControllerGain * Vin + DutyToCurrent * PwmGain * ControllerGain * LoadlineGain * Vin + 1
        ZoutClosedLoop = ZoutNumerator / ZoutDenominator

        ZoutGain(index) = Complex.Abs(ZoutClosedLoop)
        If ZoutGain(index) > ZoutMax Then ZoutMax = ZoutGain(index)

#End Region

    End Sub

    ''' <summary>
    ''' Draws the grid first, because DrawGridLines clears the surface to white, then draws the
    ''' curves over it.
    ''' </summary>
    Private Sub picBodePlot_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picBodePlot.Paint
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        DrawGridLines(e.Graphics)
        DrawPhaseGainCurve(e.Graphics)
    End Sub
    ''' <summary>
    ''' Draws the frame, axis labels and grid for -50 to 50 dB on the left and -180 to 180 degrees
    ''' on the right, against 1 kHz to 1 MHz on a log scale, matching the sweep range.
    ''' </summary>
    Private Sub DrawGridLines(ByVal gBode As Graphics)
        'Set the limit of the bode plot
        Dim left As Single = 35
        Dim right As Single = 40
        Dim bottom As Single = 35
        Dim top As Single = 20

        'Define local variables
        Dim PlotHeight As Single
        Dim PlotWidth As Single

        ' Three pixels on and three off, used for the horizontal grid lines.
        Dim Dash() As Single = New Single() {3, 3}
        Dim DotPen As New Pen(Color.DimGray, 1)
        DotPen.DashStyle = Drawing2D.DashStyle.Custom
        DotPen.DashPattern = Dash

        Dim DotPenRED As New Pen(Color.Red, 1)
        DotPenRED.DashStyle = Drawing2D.DashStyle.Custom
        DotPenRED.DashPattern = Dash

        Dim Pen2 As New Pen(Color.DarkGray, 1)
        Dim PenDRK As New Pen(Color.Gray, 1)
        Dim PenBLACK As New Pen(Color.Black, 1)
        Dim x As Integer
        Dim y As Integer
        Dim CurrentX As Integer
        Dim CurrentY As Integer
        Dim normalFont As New Font("Arial", 8.0!, FontStyle.Regular)
        Dim BoldFont As New Font("Arial", 8.0!, FontStyle.Regular)
        Dim BoldTitleFont As New Font("Arial", 9.0!, FontStyle.Bold)

        Dim oFormat As New StringFormat()

        oFormat.Alignment = StringAlignment.Center
        oFormat.LineAlignment = StringAlignment.Center

        'Clear the picture box containing the bode plot
        gBode.Clear(Color.White)

        'Bode plot drawing
        gBode.DrawLine(PenBLACK, left, top, picBodePlot.Width - right, top)
        gBode.DrawLine(PenBLACK, left, picBodePlot.Height - bottom, picBodePlot.Width - right, picBodePlot.Height - bottom)
        gBode.DrawLine(PenBLACK, left, picBodePlot.Height - bottom, left, top)
        gBode.DrawLine(PenBLACK, picBodePlot.Width - right, top, picBodePlot.Width - right, picBodePlot.Height - bottom)

        ' y is a tenth of the plot height, one 10 dB or 36 degree step, and x is a third of the
        ' width, one decade. Both are rounded to whole pixels.
        PlotHeight = picBodePlot.Height - (bottom + top)
        PlotWidth = picBodePlot.Width - (left + right)
        y = PlotHeight / 10
        x = PlotWidth / 3
        ' CurrentX holds a vertical position. It starts at the bottom edge and moves up one step
        ' per label.
        CurrentX = picBodePlot.Height - bottom

        For index As Integer = -5 To 5
            ' Negative labels start 4 pixels further left to make room for the minus sign.
            If index < 0 Then
                gBode.DrawString(index * 10, normalFont, Brushes.Green, 13, CurrentX - 6)
            Else
                gBode.DrawString(index * 10, normalFont, Brushes.Green, 17, CurrentX - 6)
            End If

            CurrentX = CurrentX - y
        Next

        gBode.DrawString("Bode Plot", BoldTitleFont, Brushes.Black, left + CInt(PlotWidth / 2) - 30, 3)

        ' Rotating by 270 degrees and then appending a translation puts the origin at mid-height
        ' of the left margin with text running bottom to top. The centred StringFormat centres the
        ' title on that point.
        gBode.RotateTransform(270)
        gBode.TranslateTransform(9, top + CInt(PlotHeight / 2), Drawing2D.MatrixOrder.Append)

        gBode.DrawString("Gain (dB)", normalFont, Brushes.Green, 0, 0, oFormat)
        ' Reset before the next rotation, or the two transforms would combine.
        gBode.ResetTransform()
        gBode.RotateTransform(90)
        gBode.TranslateTransform(picBodePlot.Width - 10, top + CInt(PlotHeight / 2), Drawing2D.MatrixOrder.Append)
        gBode.DrawString("Phase (deg)", normalFont, Brushes.Magenta, 0, 0, oFormat)

        ' Reset so the remaining drawing uses plain pixel coordinates.
        gBode.ResetTransform()

        CurrentY = picBodePlot.Height - bottom

        For index As Integer = -5 To 5
            ' Eleven labels from -180 to 180 in 36 degree steps on the same rows as the gain
            ' labels, so 0 dB and 0 degrees share one line.
            gBode.DrawString(index * 36, normalFont, Brushes.Magenta, picBodePlot.Width - right + 3, CurrentY - 6)
            CurrentY = CurrentY - y
        Next

        Dim xM As Single, x1 As Integer
        Dim ul As Integer, xc As Integer
        Dim XFont As Integer, YFont As Integer
        Dim vMaxigd As Point, vMinigd As Point
        Dim vMaxi3rd As Point, vMini3rd As Point

        ' One decade per third of the width. The two inner lines mark 10 kHz and 100 kHz, and the
        ' frame supplies the outer ones.
        xM = PlotWidth / 3
        x1 = left + xM
        For i = 0 To 1  ' draw the x axis
            gBode.DrawLine(PenDRK, x1, picBodePlot.Height - bottom, x1, top)
            x1 += CInt(xM)
        Next

        For i = 0 To 2  'for the three decade
            ul = left + CInt(xM * i)
            For j = 2 To 9 'draw the minitick
                ' Minor ticks sit at log10(j) of a decade. For xM = 200 px, the 2 tick is 60 px
                ' and the 9 tick 191 px from the decade start.
                xc = ul + CInt(Math.Log10(j) * xM)
                gBode.DrawLine(Pen2, xc, picBodePlot.Height - bottom, xc, top)
            Next
        Next

        XFont = left - 6
        YFont = picBodePlot.Height - bottom + 5
        For i = 0 To 2
            ' Draws 1K, 10K and 100K; 1M is drawn after the loop at the last advanced position.
            gBode.DrawString(10 ^ i & "K", normalFont, Brushes.Black, XFont, YFont)
            XFont = XFont + (x - 3)
        Next i

        gBode.DrawString("1M", normalFont, Brushes.Black, XFont, YFont)
        gBode.DrawString("Freq (Hz)", BoldFont, Brushes.Black, left + CInt(PlotWidth / 2) - 20, YFont + 10)

        ' The horizontal grid lines are inset 3 px from each side of the plot.
        vMaxigd = New Point(left + 3, picBodePlot.Height - bottom)
        vMinigd = New Point(picBodePlot.Width - right - 3, picBodePlot.Height - bottom)

        vMaxi3rd = New Point(vMaxigd.X, vMaxigd.Y - y)
        vMini3rd = New Point(vMinigd.X, vMaxigd.Y - y)
        For i = 1 To 9
            ' The fifth line from the bottom is the middle row, 0 dB and 0 degrees, drawn in red.
            If i = 5 Then
                gBode.DrawLine(DotPenRED, vMaxi3rd, vMini3rd)
            Else
                gBode.DrawLine(DotPen, vMaxi3rd, vMini3rd)
            End If
            vMaxi3rd.Y -= y
            vMini3rd.Y -= y
        Next i

        ' Pens, fonts and the StringFormat are created on each paint and hold GDI resources, so
        ' they are released here.
        DotPen.Dispose()
        DotPenRED.Dispose()
        Pen2.Dispose()
        PenDRK.Dispose()
        PenBLACK.Dispose()
        normalFont.Dispose()
        BoldFont.Dispose()
        BoldTitleFont.Dispose()
        oFormat.Dispose()
    End Sub

End Class
