' Computes and draws a Bode plot of the control loop, plus open- and closed-loop output impedance,
' from the values on this control. The button handler clears the margin fields and runs the sweep.
' The sweep calls CalculateZout and CalculateWcoPhaseGain at 271 angular frequencies, fills the
' bodePhase, bodeGain, ZoutOL and ZoutGain arrays, and detects sign changes to find crossover,
' phase margin and gain margin. Two stepping searches refine each crossing. The paint handler
' clears the picture box with the grid and then draws the curve over it, so the grid must always
' come first.
Imports System.Math
Imports System.Numerics
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class EvsanorPIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Runs the sweep, asks for a repaint, and shows the three results, turning the -1 markers into
    ''' "---" or "N/A".
    ''' </summary>
    Private Sub btnBodePlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBodePlot.Click

        ' The sweep never writes the two margins unless it finds a crossing, so these -1 values
        ' are what mark "not found" after it returns.
        bodeCrossoverFreq = -1
        bodePhaseMargin = -1
        bodeGainMargin = -1

        ' The sweep must finish before the repaint, because painting reads the arrays it fills.
        CalculateBodePhaseGain()
        picBodePlot.Invalidate()

        If bodeCrossoverFreq <= 0 Then
            txtCrossOverFreq.Text = "---"
        Else
            ' The field is in Hz, so dividing by 1000 shows kHz. For example, 23456 Hz is shown as
            ' "23.5".
            txtCrossOverFreq.Text = Format(Abs(bodeCrossoverFreq / 1000), "##0.0")
        End If
        ' An exact -1 is read as the not-found marker.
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
    ''' Sweeps 271 angular frequencies. At each one it stores phase and gain, and compares signs
    ''' with the previous sample. The first gain sign change gives the crossover frequency and the
    ''' phase margin. The first phase sign change gives the gain margin.
    ''' </summary>
    Private Sub CalculateBodePhaseGain()

        ' For each frequency in the frequency array, call CalculateZout and calculate the bode phase and gain.
        ' The array holds three decades (1 kHz, 10 kHz and 100 kHz), each split into 90 values in steps of a tenth of the decade start,
        ' followed by 1 MHz as last value. This renders 271 values.

        Const wrapBodeFreqArraySize = 271

        ' The entries are angular frequencies in rad/s (Hz times 2π), which is the form the
        ' calculation methods expect.
        Dim bodeFreqArray(wrapBodeFreqArraySize - 1) As Double
        Dim i, j, k As Integer
        ' wPhaseMargin and wGainMargin hold the previous sample's gain and phase for the sign
        ' tests. Their start value of 1 only matters at i = 0, where the i > 0 guard stops
        ' detection anyway.
        Dim wPhaseMargin, phaseMargin As Single
        Dim wGainMargin, gainMargin As Single
        Dim wCoPhasePM0, wCoGainPM0 As Single
        Dim gainMarginFound As Boolean = False
        Dim bodeData As stBode

        ' calculate phase and gain margin
        ' Phase margin is calculated at the crossover frequency, the frequency at which gain = 0 dB when going from positive to negative gain
        ' Gain margin is calculated at the phase frequency, the frequency at which phase = 0 degrees (or -360 degrees) when going from negative to positive phase

        wPhaseMargin = 1
        wGainMargin = 1
        gainMarginFound = False

        ' calculate bode phase and gain
        k = 0
        ' Each decade gives 90 entries: the start value, then 89 steps of a tenth of that start.
        ' For j = 0 this is 1000, 1100 … 9900 Hz, so k reaches 270 after three decades.
        For j = 0 To 2
            bodeFreqArray(k) = 1000 * (10 ^ j) * 2 * PI
            k += 1
            For i = 1 To 89
                ' Example: j = 1, i = 5 gives 10000 + 5000 = 15000 Hz, stored as about 94247.8
                ' rad/s.
                bodeFreqArray(k) = (1000 * (10 ^ j) + 100 * (10 ^ j) * i) * 2 * PI
                k += 1
            Next
        Next
        ' The last slot, index 270, is the only 1 MHz point, so the sweep spans exactly the 1K to
        ' 1M axis that DrawGridLines draws.
        bodeFreqArray(wrapBodeFreqArraySize - 1) = 1000000 * 2 * PI

        ' Zero acts as the "crossover not yet found" flag inside the loop, and it is turned into
        ' -1 after the loop.
        bodeCrossoverFreq = 0
        ' CalculateZout only raises these maxima, so they must be zeroed before each sweep.
        ZoutMax = 0
        ZoutOLMax = 0

        For i = 0 To wrapBodeFreqArraySize - 1

            ' Fills ZoutOL(i) and ZoutGain(i) for the same frequency.
            CalculateZout(i, CSng(bodeFreqArray(i)))

            bodeData = CalculateWcoPhaseGain(CSng(bodeFreqArray(i)))
            bodePhase(i) = bodeData.Phase
            bodeGain(i) = bodeData.Gain

            ' Test for crossover frequency (gain = 0dB, crossing zero from positive to negative gain)
            If (bodeGain(i) * wPhaseMargin) < 0 And i > 0 And bodeCrossoverFreq = 0 Then
                ' crossover detected
                wCoPhasePM0 = FindCrossoverFreq(CSng(bodeFreqArray(i - 1)), CSng(bodeFreqArray(i)))
                ' FindCrossoverFreq returns rad/s, so dividing by 2π stores Hz. The product test
                ' fires on a change of sign in either direction. A sample whose gain is exactly 0
                ' makes both neighbouring products zero, so that crossing is not detected.
                bodeCrossoverFreq = wCoPhasePM0 / (2 * PI)
                ' The phase is already moved by 180 degrees, so its signed value at crossover is read
                ' directly as the margin.
                phaseMargin = CalculateWcoPhaseGain(wCoPhasePM0).Phase
                ' The phase is already shifted by 180 degrees in CalculateWcoPhaseGain. For
                ' example, a raw loop phase of -135 degrees at crossover gives a margin of 45.
                bodePhaseMargin = phaseMargin
            End If
            ' Updated on every sample, so each test compares adjacent frequencies only.
            wPhaseMargin = bodeGain(i)

            ' Test for gain margin (phase crossing zero)
            If (bodePhase(i) * wGainMargin) < 0 And gainMarginFound = False And i > 0 Then
                ' phase 0 degrees detected
                wCoGainPM0 = FindWcoAtPM0(CSng(bodeFreqArray(i - 1)), CSng(bodeFreqArray(i)))
                ' The phase crossing zero means the raw phase is at ±180 degrees. The gain there
                ' is negated, so a loop gain of -12 dB gives a gain margin of 12.
                gainMargin = -(CalculateWcoPhaseGain(wCoGainPM0).Gain)
                bodeGainMargin = gainMargin
                ' Only the first phase crossing is kept. Later crossings are ignored.
                gainMarginFound = True
            End If
            ' Keeps the previous phase for the next sign test.
            wGainMargin = bodePhase(i)

        Next
        ' No crossover in the sweep: back to the -1 marker that the callers show as "---".
        If bodeCrossoverFreq = 0 Then bodeCrossoverFreq = -1

    End Sub

    ''' <summary>
    ''' Steps from wLower to wUpper in tenths and returns the first point where the gain sign
    ''' differs from the previous point. The result therefore sits just past the crossing, with a
    ''' resolution of one tenth of the bracket. Example: a 1000–1100 Hz bracket gives steps of about
    ''' 62.8 rad/s (10 Hz).
    ''' </summary>
    Private Function FindCrossoverFreq(ByVal wLower As Single, ByVal wUpper As Single) As Single

        ' Do a spot search between wLower and wUpper. Subdivide the range in 10 spots and refine the search down to gainDelta
        ' for gain crossover: the next value of gainDelta will be different from gainPwPMgnLower
        ' for phase crossover: the next value of phaseDelta will be different from phasePwPMgnLower

        Const subDivisionCount As Integer = 10
        Dim wStep, wCrossover As Single
        Dim gainDelta, phaseDelta, gainPrevious As Single

        ' Single precision, so the stepped points may drift slightly from exact tenths.
        wStep = CSng((wUpper - wLower) * 0.1)
        ' Starts one step below, so the first loop pass evaluates wLower itself.
        wCrossover = wLower - wStep
        ' The seed of 1 means that when the gain at wLower is already negative, the search stops
        ' at wLower straight away.
        gainPrevious = 1

        ' Eleven passes cover wLower plus ten steps, so the last point is approximately wUpper.
        For i As Integer = 0 To subDivisionCount

            ' optimize for Phase Margin, gain crossing zero
            wCrossover = wCrossover + wStep
            gainDelta = CalculateWcoPhaseGain(wCrossover).Gain
            ' Exact zero gains never satisfy this test, in the same way as the sweep's test.
            If gainDelta * gainPrevious < 0 Then
                ' Crossover detected
                Exit For
            End If
            gainPrevious = gainDelta

        Next

        ' When no sign change is found, the last evaluated point, approximately wUpper, is
        ' returned.
        FindCrossoverFreq = wCrossover

    End Function

    ''' <summary>
    ''' Same stepping search as FindCrossoverFreq, but on the shifted phase. It returns the first
    ''' tenth-step point whose phase sign differs from the previous point, in rad/s.
    ''' </summary>
    Private Function FindWcoAtPM0(ByVal wLower As Single, ByVal wUpper As Single) As Single

        ' Do a spot search between wLower and wUpper. Subdivide the range in 10 spots and refine the search down to gainDelta
        ' for gain crossover: the next value of gainDelta will be different from gainPwPMgnLower
        ' for phase crossover: the next value of phaseDelta will be different from phasePwPMgnLower

        Const subDivisionCount As Integer = 10
        Dim wStep, wCrossover As Single
        Dim phaseDelta, gainDelta, phasePrevious As Single

        wStep = CSng((wUpper - wLower) * 0.1)
        wCrossover = wLower - wStep
        ' The seed of 1 makes a negative phase at wLower end the search at wLower.
        phasePrevious = 1

        For i As Integer = 0 To subDivisionCount

            ' optimize for Gain Margin, phase crossing zero
            wCrossover = wCrossover + wStep
            phaseDelta = CalculateWcoPhaseGain(wCrossover).Phase
            ' The phase is evaluated freshly at each step, so each pass costs one full
            ' CalculateWcoPhaseGain call.
            If phaseDelta * phasePrevious < 0 Then
                ' Crossover detected
                Exit For
            End If
            phasePrevious = phaseDelta

        Next

        ' Falls back to approximately wUpper when no sign change is seen.
        FindWcoAtPM0 = wCrossover

    End Function

    ''' <summary>
    ''' Builds the loop transfer HCsVd at angular frequency w from the current form values, then
    ''' returns its phase, shifted by 180 degrees into the range -180 to 180, and its gain in dB.
    ''' The network below is recomputed on every call, and the sweep and both searches call it many
    ''' times.
    ''' </summary>
    Private Function CalculateWcoPhaseGain(ByVal w As Single) As stBode

        Dim bodePlotData As stBode
        Dim phaseResponse, gainResponse As Single

        ' The inductor value is scaled by 1e-9 (nH to H) and the DCR by 1e-3 (mΩ to Ω).
        Dim lOutputInductor As Single = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudInductor * 0.000000001
        Dim rsdcOutput As Single = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudDCR * 0.001
        ' Used below to divide the switch and inductor impedances by the phase count.
        Dim fPh As Single = numberOfPhases
        Dim cout1, esl1, esr1 As Single
        ' Each bank quantity both scales the bank values and acts as the "bank present" test.
        Dim capLoc1 As Single = nudBank1Quantity.Value
        Dim cout2, esl2, esr2 As Single
        Dim capLoc2 As Single = nudBank2Quantity.Value
        Dim cout3, esl3, esr3 As Single
        Dim capLoc3 As Single = nudBank3Quantity.Value
        Dim cout4, esl4, esr4 As Single
        Dim capLoc4 As Single = nudBank4Quantity.Value

        ' unit conversion and cap bank location
        If capLoc1 = 0 Then
            ' These placeholders for an empty bank are not used later, because an empty bank's
            ' impedance is set to 1e8 Ω further down.
            cout1 = 0.0000000001
            esl1 = 0
            esr1 = 0
        Else
            ' Identical capacitors in parallel: capacitance multiplies by the quantity, while ESL
            ' and ESR divide by it. Example: 10 × 22 µF at 5 mΩ and 500 pH gives 220 µF, 0.5 mΩ
            ' and 50 pH.
            cout1 = CDbl(nudBank1Cap.Value) * 0.000001 * capLoc1
            esl1 = CDbl(nudBank1ESL.Value) * 1.0E-12 / capLoc1
            esr1 = CDbl(nudBank1ESR.Value) * 0.001 / capLoc1
        End If
        If capLoc2 = 0 Then
            cout2 = 0.0000000001
            esl2 = 0
            esr2 = 0
        Else
            cout2 = CDbl(nudBank2Cap.Value) * 0.000001 * capLoc2
            esl2 = CDbl(nudBank2ESL.Value) * 1.0E-12 / capLoc2
            esr2 = CDbl(nudBank2ESR.Value) * 0.001 / capLoc2
        End If
        If capLoc3 = 0 Then
            cout3 = 0.0000000001
            esl3 = 0
            esr3 = 0
        Else
            cout3 = CDbl(nudBank3Cap.Value) * 0.000001 * capLoc3
            esl3 = CDbl(nudBank3ESL.Value) * 1.0E-12 / capLoc3
            esr3 = CDbl(nudBank3ESR.Value) * 0.001 / capLoc3
        End If
        If capLoc4 = 0 Then
            cout4 = 0.0000000001
            esl4 = 0
            esr4 = 0
        Else
            cout4 = CDbl(nudBank4Cap.Value) * 0.000001 * capLoc4
            esl4 = CDbl(nudBank4ESL.Value) * 1.0E-12 / capLoc4
            esr4 = CDbl(nudBank4ESR.Value) * 0.001 / capLoc4
        End If

        ' PCB resistance is scaled from mΩ and PCB inductance from pH.
        Dim rpcb As Single = CDbl(nudRpcb.Value) * 0.001
        Dim lpcb As Single = CDbl(nudLpcb.Value) * 0.000000000001
        Dim vInVrRip As Single = nudVin.Value
        Dim vOutVrRip As Single = nudVout.Value
        ' vRatio is the duty ratio Vout/Vin. A Vin of zero makes it non-finite.
        Dim vRatio As Single = vOutVrRip / vInVrRip
        Dim rDsHs As Single = CDbl(hsMosfet(cboHsMosfet.SelectedIndex).Rds) * 0.001
        Dim rDsLs As Single = CDbl(lsMosfet(cboLsMosfet.SelectedIndex).Rds) * 0.001
        ' Duty-weighted switch resistance per paralleled phase. Example: 12 V to 1.2 V gives a
        ' ratio of 0.1, and 4 mΩ high side with 1 mΩ low side gives 1.3 mΩ, or 0.325 mΩ across 4
        ' phases.
        Dim rq As Single = ((vRatio * rDsHs) + ((1 - vRatio) * rDsLs)) / fPh
        ' Dividing inductance and DCR by the phase count models all phases in parallel.
        Dim lqr As Single = lOutputInductor / fPh
        Dim rcir As Single = rsdcOutput / fPh
        Dim ln As Single = lOutputInductor
        Dim rn As Single = rsdcOutput

        ' Fixed clock and filter corner frequencies in Hz. Each one used in a transfer term is
        ' converted to rad/s by multiplying by 2π.
        Dim sigFreq As Double = 24 * 1000 * 1000
        Dim sigFreqSimul As Double = sigFreq
        Dim triangleFreq As Double = 96 * 1000 * 1000
        Dim tnOmega As Double = 2 * PI * triangleFreq
        Dim vDiv As Double = 10 * 1000 * 1000
        Dim vDivOmega As Double = 2 * PI * vDiv
        ' AvpBW is taken in kHz.
        Dim vavpOmega As Double = 2 * PI * AvpBW * 1000
        Dim VitoVcmwFreq As Double = 1000 * 1000
        Dim VitoVcmwOmega As Double = 2 * PI * VitoVcmwFreq

        Dim loadlineScalar As Double
        ' The load line is scaled from mΩ to Ω. When it is disabled, Gr is zero and every
        ' load-line term below drops out.
        If loadlineEn = True Then
            loadlineScalar = loadline * 0.001
        Else
            loadlineScalar = 0
        End If

        Dim mosfetDriverPropagationDelay As Double = 100 * 0.000000001
        Dim rCirOrCirNomRatio As Double = lqr / (rcir * mosfetDriverPropagationDelay)
        Dim pioVoutOmega As Double = 1 / (ln / rn)
        ' With lqr = ln/fPh and rcir = rn/fPh, this reduces to rn/ln, the same value as
        ' pioVoutOmega. The zero and pole in Gr therefore cancel, up to rounding.
        Dim pioVoutOmegaParallellMosfetDriverReq As Double = 1 / (rCirOrCirNomRatio * mosfetDriverPropagationDelay)
        Dim Kpwm As Double = 2
        Dim Kadc As Double = 1016
        ' Total delay is 104.17 ns + 30 ns + 20.83 ns = 155 ns. At 1 MHz this adds about 0.974 rad
        ' (55.8 degrees) of phase lag through Hm1Err.
        Dim mosfetDriverTApb As Double = 10 / triangleFreq
        Dim mosfetDriverTAavg As Double = 3 * 10 ^ (-8)
        Dim mosfetDriverTAadc As Double = 1 / (2 * sigFreqSimul)
        Dim mosfetDriverTAtot As Double = mosfetDriverTApb + mosfetDriverTAavg + mosfetDriverTAadc
        Dim adcFltFreq As Double = 10000000
        Dim omegaAdcFlt As Double = 2 * PI * adcFltFreq
        Dim pidCtrlLimitOmega As Double
        Dim omegaLPF1 As Double = 2 * PI * lpf1
        Dim omegaLPF2 As Double = 2 * PI * lpf2
        Dim iLs As Complex
        Dim uA0, uA1, uA2, Zbank1, Zbank2, Zbank3 As Complex
        Dim Zbank4 As Complex
        Dim Vin, Vout0, vOutVd, vOutCs As Complex
        Dim HVddt, HCsdt As Complex
        Dim HCsVd, HCsVin As Complex
        Dim Hd As Complex
        Dim Vd As Complex
        Dim VcpwmLsb, VdutyCycle, VcCmw As Complex
        Dim VErr, Ves As Complex
        Dim iNuCtrl, Vm1, Vm1Lim As Complex
        Dim s As Complex
        Dim Gm1, Gm1L, V0, Z11, Z21, Z22 As Complex
        Dim HvCap1, HvCap2, HvCap3, HvCap4 As Complex
        Dim Irp1, Irp2, Irp3, Irp4 As Complex
        Dim Zdrp1, Zdrp2, Zdrp3, Zdrp4 As Complex
        Dim Z21ptr As Complex
        Dim Gsr As Complex
        Dim Gr As Complex
        Dim loadlineGain As Complex
        Dim ZrpcbLcir, Zopn As Complex
        Dim Hm1Err, Hm1CirRpcb, H21Lcir, Hn11Gr, HL11Gr, Hnosh90 As Complex
        Dim Gloop As Complex
        Dim H0 As Complex
        Dim Hpid As Complex
        Dim GainVin, Gpwm, Hm1dt, Humos, PioVout As Complex
        Dim Gcs As Complex
        Dim Gvd As Complex
        Dim Hm1Vd As Complex
        Dim AxTm As Complex
        Dim VnomEndPoint As Complex

        ' Start computation
        s = New Complex(0, w)

        ' HS PI converted to s domain and form polynom of second order for future use by rearanging the terms
        ' VcCmw = Kp * VErr + (1 / (s * Ki)) * VErr + s * Kd * VErr
        ' VcPWM = VcCmw + Ves

        Kp = Kp

        ' the following code allows a simple division between complex and single, i.e. 1 / (s * Ki) where Ki = single.
        Dim invSigFreq As New Complex(1 / sigFreq, 0)
        ' These combine to Ki·24e6/s and Kd·s/24e6, which maps per-sample PID gains at the 24 MHz
        ' rate to the s domain. A Ki of zero makes the integral term non-finite.
        Dim pidKi As Complex = invSigFreq / Ki
        Dim pidKd As Complex = invSigFreq * Kd
        Dim pidKi_x As Complex = 1 / (s * pidKi)
        Dim pidKd_x As Complex = s * pidKd

        ' The PID term Kp + Ki·fs/s + Kd·s/fs, where fs is the 24 MHz rate.
        Dim Hpfdt As Complex = Kp + pidKi_x + pidKd_x
        ' Two first-order low-pass filters with corners at lpf1 and lpf2, both in Hz.
        Dim Hm1dt4 As Complex = (1 / (1 + (s / omegaLPF1)))
        Dim Hm1dt5 As Complex = (1 / (1 + (s / omegaLPF2)))
        ' Series impedance of the paralleled switches and inductors: resistance rq + rcir plus
        ' jω·lqr.
        uA0 = New Complex(rq + rcir, w * lqr)
        If capLoc1 <> 0 Then
            ' Each bank is ESR + sL + 1/(sC). At the sweep's lowest point, 1 kHz, the 220 µF
            ' example has a capacitive part of about 0.72 Ω.
            Zbank1 = esr1 + (s * esl1) + (1 / (s * cout1))
        Else
            ' A 1e8 Ω real impedance makes an empty bank nearly invisible in the parallel
            ' combinations.
            Zbank1 = New Complex(100000000, 0)
        End If
        If capLoc2 <> 0 Then
            Zbank2 = esr2 + (s * esl2) + (1 / (s * cout2))
        Else
            Zbank2 = New Complex(100000000, 0)
        End If
        If capLoc3 <> 0 Then
            Zbank3 = esr3 + (s * esl3) + (1 / (s * cout3))
        Else
            Zbank3 = New Complex(100000000, 0)
        End If
        If capLoc4 <> 0 Then
            Zbank4 = esr4 + (s * esl4) + (1 / (s * cout4))
        Else
            Zbank4 = New Complex(100000000, 0)
        End If
        ' Z11 is banks 1 and 2 in parallel, and Z21ptr is banks 3 and 4 in parallel.
        Z11 = (Zbank1 * Zbank2) / (Zbank1 + Zbank2)
        Z21ptr = (Zbank3 * Zbank4) / (Zbank3 + Zbank4)
        uA2 = New Complex(rpcb, w * lpcb)
        ' Divider ratio of a ladder made of uA0 in series, Z11 as a shunt, uA2 in series and
        ' Z21ptr as a shunt. The denominator expands to uA0(Z11+uA2+Z21ptr) + Z11(uA2+Z21ptr).
        Z22 = (Z11 * Z21ptr) / ((uA2 + Z21ptr) * (uA0 + Z11) + (uA0 * Z11))
        ' Equals 1/(uA0 + Z11‖(uA2+Z21ptr)), the admittance that the switch node drives.
        uA1 = (Z11 + uA2 + Z21ptr) / ((uA0 * (Z11 + uA2 + Z21ptr)) + (Z11 * (uA2 + Z21ptr)))
        ' Load-line gain in Ω, multiplied by the lead-lag factor (unity, per the note above) and
        ' by a low-pass at the AVP bandwidth.
        Gr = loadlineScalar * ((1 + (s / pioVoutOmega)) / (1 + (s / pioVoutOmegaParallellMosfetDriverReq))) * (vavpOmega / (vavpOmega + s))
        ' Z21ptr in parallel with (uA2 + uA0‖Z11). This is the passive impedance seen at the far
        ' node, which CalculateZout stores as open-loop Zout.
        Gsr = Z21ptr * ((uA2 * (uA0 + Z11)) + (uA0 * Z11)) / ((Z21ptr + uA2) * (uA0 + Z11) + uA0 * Z11)
        HvCap1 = (1 - (Gsr / Z21ptr)) * Z11 / (Z11 + uA0)

        ' Loop Gain
        Hm1Err = New Complex(Cos(w * mosfetDriverTAtot), -Sin(w * mosfetDriverTAtot))
        PioVout = New Complex(1 / vOutVrRip, 0)
        ' Gcs and Gvd are both first-order low-pass filters at 10 MHz.
        Gcs = vDivOmega / (vDivOmega + s)
        Gvd = omegaAdcFlt / (omegaAdcFlt + s)
        ' Fsw is taken in kHz. Example: 500 kHz gives 500000 / 96e6 ≈ 0.00521.
        VnomEndPoint = New Complex((Fsw * 1000) / triangleFreq, 0)
        ' Forward path: fixed scale 2 × 1016, then the delay, the two 10 MHz filters, the two
        ' low-pass filters and the PID.
        Gloop = (Kpwm * Kadc) * Hm1Err * Gvd * Gcs * Hm1dt4 * Hm1dt5 * Hpfdt

        ' Forward gain through the network over one plus the load-line feedback. With Gr = 0 the
        ' denominator is 1 and HCsVd = Gloop·VnomEndPoint·Vin·Z22.
        HCsVd = Gloop * VnomEndPoint * vInVrRip * Z22 / (1 + Gloop * VnomEndPoint * vInVrRip * uA1 * Gr)

        ' Phase
        phaseResponse = CSng(180 / PI * Atan2(HCsVd.Imaginary, HCsVd.Real))

        ' Atan2 gives degrees in (-180, 180]. Non-positive values gain 180 and positive values
        ' lose 180, so -135 becomes 45 and 90 becomes -90.
        If phaseResponse <= 0 And phaseResponse >= -360 Then
            phaseResponse += 180
        Else
            phaseResponse = phaseResponse - 180
        End If

        ' Gain
        gainResponse = CSng(20 * Log10(Complex.Abs(HCsVd)))

        ' prepare structure to return
        bodePlotData.Phase = phaseResponse
        ' The gain is 20·log10|HCsVd|, so 0 dB is the point where the loop magnitude equals 1.
        bodePlotData.Gain = gainResponse
        CalculateWcoPhaseGain = bodePlotData

    End Function

    ''' <summary>
    ''' Computes the same network and loop terms as CalculateWcoPhaseGain at w, then stores
    ''' open-loop |Gsr| in ZoutOL(index) and closed-loop output impedance in ZoutGain(index). It
    ''' also raises ZoutOLMax and ZoutMax, which the sweep zeroes first. The index comes from the
    ''' sweep and runs 0 to 270.
    ''' </summary>
    Private Sub CalculateZout(ByVal index As Integer, ByVal w As Single)

        Dim ln, rn As Single
        Dim s As Complex

        ' Any nonzero _loopNumber reads loop 1's inductor and DCR, while CalculateWcoPhaseGain
        ' indexes by _loopNumber directly. For the values 0 and 1 both methods read the same loop.
        If _loopNumber = 0 Then
            ln = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudInductor * 0.000000001
            rn = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudDCR * 0.001
        Else
            ln = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudInductor * 0.000000001
            rn = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudDCR * 0.001
        End If
        ' The conversions below must stay identical to those in CalculateWcoPhaseGain, or the
        ' impedance curves will not match the Bode curves.
        Dim fPh As Single = numberOfPhases
        Dim cout1, esl1, esr1 As Single
        Dim capLoc1 As Single = nudBank1Quantity.Value
        Dim cout2, esl2, esr2 As Single
        Dim capLoc2 As Single = nudBank2Quantity.Value
        Dim cout3, esl3, esr3 As Single
        Dim capLoc3 As Single = nudBank3Quantity.Value
        Dim cout4, esl4, esr4 As Single
        Dim capLoc4 As Single = nudBank4Quantity.Value

        If capLoc1 = 0 Then
            cout1 = 0.0000000001
            esl1 = 0
            esr1 = 0
        Else
            cout1 = CDbl(nudBank1Cap.Value) * 0.000001 * capLoc1
            esl1 = CDbl(nudBank1ESL.Value) * 1.0E-12 / capLoc1
            esr1 = CDbl(nudBank1ESR.Value) * 0.001 / capLoc1
        End If
        If capLoc2 = 0 Then
            cout2 = 0.0000000001
            esl2 = 0
            esr2 = 0
        Else
            cout2 = CDbl(nudBank2Cap.Value) * 0.000001 * capLoc2
            esl2 = CDbl(nudBank2ESL.Value) * 1.0E-12 / capLoc2
            esr2 = CDbl(nudBank2ESR.Value) * 0.001 / capLoc2
        End If
        If capLoc3 = 0 Then
            cout3 = 0.0000000001
            esl3 = 0
            esr3 = 0
        Else
            cout3 = CDbl(nudBank3Cap.Value) * 0.000001 * capLoc3
            esl3 = CDbl(nudBank3ESL.Value) * 1.0E-12 / capLoc3
            esr3 = CDbl(nudBank3ESR.Value) * 0.001 / capLoc3
        End If
        If capLoc4 = 0 Then
            cout4 = 0.0000000001
            esl4 = 0
            esr4 = 0
        Else
            cout4 = CDbl(nudBank4Cap.Value) * 0.000001 * capLoc4
            esl4 = CDbl(nudBank4ESL.Value) * 1.0E-12 / capLoc4
            esr4 = CDbl(nudBank4ESR.Value) * 0.001 / capLoc4
        End If

        Dim rpcb As Single = CDbl(nudRpcb.Value) * 0.001
        Dim lpcb As Single = CDbl(nudLpcb.Value) * 0.000000000001
        Dim vInVrRip As Single = nudVin.Value
        Dim vOutVrRip As Single = nudVout.Value
        Dim vRatio As Single = vOutVrRip / vInVrRip
        Dim rDsHs As Single = CDbl(hsMosfet(cboHsMosfet.SelectedIndex).Rds) * 0.001
        Dim rDsLs As Single = CDbl(lsMosfet(cboLsMosfet.SelectedIndex).Rds) * 0.001
        Dim rq As Single = ((vRatio * rDsHs) + ((1 - vRatio) * rDsLs)) / fPh
        Dim lqr As Single = ln / fPh
        Dim rcir As Single = rn / fPh
        Dim lnq As Single = ln
        Dim rnq As Single = rn

        Dim sigFreq As Double = 24 * 1000 * 1000
        Dim sigFreqSimul As Double = sigFreq
        Dim triangleFreq As Double = 96 * 1000 * 1000
        Dim tnOmega As Double = 2 * PI * triangleFreq
        Dim vDiv As Double = 10 * 1000 * 1000
        Dim vDivOmega As Double = 2 * PI * vDiv
        Dim vavpOmega As Double = 2 * PI * AvpBW * 1000
        Dim VitoVcmwFreq As Double = 1000 * 1000
        Dim VitoVcmwOmega As Double = 2 * PI * VitoVcmwFreq

        Dim loadlineScalar As Double
        If loadlineEn = True Then
            loadlineScalar = loadline * 0.001
        Else
            loadlineScalar = 0
        End If

        Dim mosfetDriverPropagationDelay As Double = 100 * 0.000000001
        Dim rCirOrCirNomRatio As Double = lqr / (rcir * mosfetDriverPropagationDelay)
        Dim pioVoutOmega As Double = 1 / (lnq / rnq)
        Dim pioVoutOmegaParallellMosfetDriverReq As Double = 1 / (rCirOrCirNomRatio * mosfetDriverPropagationDelay)
        Dim Kpwm As Double = 2
        Dim Kadc As Double = 1016
        Dim mosfetDriverTApb As Double = 10 / triangleFreq
        Dim mosfetDriverTAavg As Double = 3 * 10 ^ (-8)
        Dim mosfetDriverTAadc As Double = 1 / (2 * sigFreqSimul)
        Dim mosfetDriverTAtot As Double = mosfetDriverTApb + mosfetDriverTAavg + mosfetDriverTAadc
        Dim adcFltFreq As Double = 10000000
        Dim omegaAdcFlt As Double = 2 * PI * adcFltFreq
        Dim pidCtrlLimitOmega As Double
        Dim omegaLPF1 As Double = 2 * PI * lpf1
        Dim omegaLPF2 As Double = 2 * PI * lpf2
        Dim iLs As Complex
        Dim uA0, uA1, uA2, Zbank1, Zbank2, Zbank3 As Complex
        Dim Zbank4 As Complex
        Dim Vin, Vout0, vOutVd, vOutCs As Complex
        Dim HVddt, HCsdt As Complex
        Dim HCsVd, HCsVin As Complex
        Dim Hd As Complex
        Dim Vd As Complex
        Dim VcpwmLsb, VdutyCycle, VcCmw As Complex
        Dim VErr, Ves As Complex
        Dim iNuCtrl, Vm1, Vm1Lim As Complex
        Dim Gm1, Gm1L, V0, Z11, Z21, Z22 As Complex
        Dim HvCap1, HvCap2, HvCap3, HvCap4 As Complex
        Dim Irp1, Irp2, Irp3, Irp4 As Complex
        Dim Zdrp1, Zdrp2, Zdrp3, Zdrp4 As Complex
        Dim Z21ptr As Complex
        Dim Gsr As Complex
        Dim Gr As Complex
        Dim loadlineGain As Complex
        Dim ZrpcbLcir, Zopn As Complex
        Dim Hm1Err, Hm1CirRpcb, H21Lcir, Hn11Gr, HL11Gr, Hnosh90 As Complex
        Dim Gloop As Complex
        Dim H0 As Complex
        Dim Hpid As Complex
        Dim GainVin, Gpwm, Hm1dt, Humos, PioVout As Complex
        Dim Gcs As Complex
        Dim Gvd As Complex
        Dim Hm1Vd As Complex
        Dim AxTm As Complex
        Dim VnomEndPoint As Complex

        s = New Complex(0, w)

        ' HS PI converted to s domain and form polynom of second order for future use by rearanging the terms
        ' VcCmw = Kp * VErr + (1 / (s * Ki)) * VErr + s * Kd * VErr
        ' VcPWM = VcCmw + Ves
        Kp = Kp

        ' the following code allows a simple division between complex and single, i.e. 1 / (s * Ki) where Ki = single.
        Dim invSigFreq As New Complex(1 / sigFreq, 0)
        Dim pidKi As Complex = invSigFreq / Ki
        Dim pidKd As Complex = invSigFreq * Kd
        Dim pidKi_x As Complex = 1 / (s * pidKi)
        Dim pidKd_x As Complex = s * pidKd

        Dim Hpfdt As Complex = Kp + pidKi_x + pidKd_x
        Dim Hm1dt4 As Complex = (1 / (1 + (s / omegaLPF1)))
        Dim Hm1dt5 As Complex = (1 / (1 + (s / omegaLPF2)))
        uA0 = New Complex(rq + rcir, w * lqr)
        If capLoc1 <> 0 Then
            Zbank1 = esr1 + (s * esl1) + (1 / (s * cout1))
        Else
            Zbank1 = New Complex(100000000, 0)
        End If
        If capLoc2 <> 0 Then
            Zbank2 = esr2 + (s * esl2) + (1 / (s * cout2))
        Else
            Zbank2 = New Complex(100000000, 0)
        End If
        If capLoc3 <> 0 Then
            Zbank3 = esr3 + (s * esl3) + (1 / (s * cout3))
        Else
            Zbank3 = New Complex(100000000, 0)
        End If
        If capLoc4 <> 0 Then
            Zbank4 = esr4 + (s * esl4) + (1 / (s * cout4))
        Else
            Zbank4 = New Complex(100000000, 0)
        End If
        Z11 = (Zbank1 * Zbank2) / (Zbank1 + Zbank2)
        Z21ptr = (Zbank3 * Zbank4) / (Zbank3 + Zbank4)
        uA2 = New Complex(rpcb, w * lpcb)
        Z22 = (Z11 * Z21ptr) / ((uA2 + Z21ptr) * (uA0 + Z11) + (uA0 * Z11))
        uA1 = (Z11 + uA2 + Z21ptr) / ((uA0 * (Z11 + uA2 + Z21ptr)) + (Z11 * (uA2 + Z21ptr)))
        ' Load-line gain, the same as in CalculateWcoPhaseGain. It is zero when the load line is
        ' disabled.
        Gr = loadlineScalar * ((1 + (s / pioVoutOmega)) / (1 + (s / pioVoutOmegaParallellMosfetDriverReq))) * (vavpOmega / (vavpOmega + s))
        Gsr = Z21ptr * ((uA2 * (uA0 + Z11)) + (uA0 * Z11)) / ((Z21ptr + uA2) * (uA0 + Z11) + uA0 * Z11)
        HvCap1 = (1 - (Gsr / Z21ptr)) * Z11 / (Z11 + uA0)

        ' Loop Gain
        Hm1Err = New Complex(Cos(w * mosfetDriverTAtot), -Sin(w * mosfetDriverTAtot))
        PioVout = New Complex(1 / vOutVrRip, 0)
        Gcs = vDivOmega / (vDivOmega + s)
        Gvd = omegaAdcFlt / (omegaAdcFlt + s)
        VnomEndPoint = New Complex((Fsw * 1000) / triangleFreq, 0)
        Gloop = (Kpwm * Kadc) * Hm1Err * Gvd * Gcs * Hm1dt4 * Hm1dt5 * Hpfdt

        ' Zout calculation
        ZoutOL(index) = CSng(Complex.Abs(Gsr))
        ' Keeps the running peak of the open-loop magnitude across the sweep.
        If ZoutOL(index) > ZoutOLMax Then ZoutOLMax = ZoutOL(index)
        Dim ZoutCL1 As New Complex
        Dim ZoutCL2 As New Complex
        Dim ZoutCL3 As New Complex
        ' Numerator of the closed-loop output impedance. With Gr = 0 only Gsr remains.
        ZoutCL1 = Gsr + HvCap1 * Z22 * VnomEndPoint * Gloop * Gr * vInVrRip + uA1 * VnomEndPoint * Gloop * Gr * vInVrRip * Gsr
        ' Denominator of the closed-loop output impedance. With Gr = 0 it is 1 +
        ' Z22·VnomEndPoint·Gloop·Vin, so the loop divides the open-loop impedance by one plus the
        ' loop transfer.
        ZoutCL2 = Z22 * VnomEndPoint * Gloop * vInVrRip + uA1 * VnomEndPoint * Gloop * Gr * vInVrRip + 1
        ZoutCL3 = ZoutCL1 / ZoutCL2
        ' Only the magnitude is kept, not the phase.
        ZoutGain(index) = CSng(Complex.Abs(ZoutCL3))
        ' Keeps the running peak of the closed-loop magnitude across the sweep.
        If ZoutGain(index) > ZoutMax Then ZoutMax = ZoutGain(index)

    End Sub

    ''' <summary>
    ''' Anti-aliasing is set before drawing. The grid is drawn first because DrawGridLines clears
    ''' the surface to white.
    ''' </summary>
    Private Sub picBodePlot_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles picBodePlot.Paint

        MyBase.OnPaint(e)
        ' define the canvase (surface) for drawing the curve
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' draw grid
        DrawGridLines(e.Graphics)
        ' draw curve
        DrawPhaseGainCurve(e.Graphics)

    End Sub

    ''' <summary>
    ''' Clears the surface and draws the frame, the gain axis (-50 to 50 dB) and phase axis (-180 to
    ''' 180 degrees) with ten divisions each, three logarithmic decades from 1K to 1M, axis titles,
    ''' and dashed horizontal lines with the middle one in red. Every pen, font and format it
    ''' creates is disposed at the end.
    ''' </summary>
    Private Sub DrawGridLines(ByVal gBode As Graphics)

        Dim canvasW, canvasH, SectionsX As Single
        ' pixelOffsetX2 is the left margin, pixelOffsetY the top, pixelOffsetY2 the right and
        ' pixelOffsetX the bottom.
        Dim pixelOffsetX As Single = 35
        Dim pixelOffsetY As Single = 20
        Dim pixelOffsetX2 As Single = 35
        Dim pixelOffsetY2 As Single = 40
        Dim dash() As Single = {3.0F, 3.0F}
        Dim DashedPenDimGray = New Pen(Color.DimGray, 1) With {.DashStyle = Drawing2D.DashStyle.Custom, .DashPattern = dash}
        Dim DashedPenRed = New Pen(Color.Red, 1) With {.DashStyle = Drawing2D.DashStyle.Custom, .DashPattern = dash}
        Dim SolidPenDarkGray = New Pen(Color.DarkGray, 1)
        Dim SolidPenGray = New Pen(Color.Gray, 1)
        Dim SolidPenBlack = New Pen(Color.Black, 1)
        Dim Font1 As New Font("Arial", 8, FontStyle.Regular)
        Dim Font2 As New Font("Arial", 8, FontStyle.Regular)
        Dim fontHeading As New Font("Arial", 9, FontStyle.Bold)
        Dim Sections1 As Integer
        Dim Sections2 As Integer
        Dim Sections3 As Single
        Dim LabelPosY As Integer
        Dim Xa As Integer
        Dim Sections4 As Integer
        Dim GridPosX As Integer
        Dim sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
        Dim p0 As Point
        Dim P1 As Point
        Dim p3 As Point
        Dim P4 As Point

        ' Clear surface
        gBode.Clear(Color.White)
        ' Draw outlines
        gBode.DrawLine(SolidPenBlack, pixelOffsetX2, pixelOffsetY, picBodePlot.Width - pixelOffsetY2, pixelOffsetY)
        gBode.DrawLine(SolidPenBlack, pixelOffsetX2, picBodePlot.Height - pixelOffsetX, picBodePlot.Width - pixelOffsetY2, picBodePlot.Height - pixelOffsetX)
        gBode.DrawLine(SolidPenBlack, pixelOffsetX2, picBodePlot.Height - pixelOffsetX, pixelOffsetX2, pixelOffsetY)
        gBode.DrawLine(SolidPenBlack, picBodePlot.Width - pixelOffsetY2, pixelOffsetY, picBodePlot.Width - pixelOffsetY2, picBodePlot.Height - pixelOffsetX)
        ' calculate vertical grid positions
        canvasH = picBodePlot.Height - (pixelOffsetX + pixelOffsetY)
        ' calculate horizontal grid positions
        canvasW = picBodePlot.Width - (pixelOffsetX2 + pixelOffsetY2)
        ' Both values are rounded to whole pixels. Example: a 475 × 355 box gives canvasH = 300,
        ' so each division is 30 px, and canvasW = 400, so each decade is 133 px.
        Sections1 = canvasH / 10
        Sections2 = canvasW / 3
        LabelPosY = picBodePlot.Height - pixelOffsetX

        ' write gain axis labels
        For i As Integer = -5 To 5
            ' Negative labels start 4 px further left to fit the minus sign.
            If (i < 0) Then
                gBode.DrawString(i * 10, Font1, Brushes.Green, 13, LabelPosY - 6)
            Else
                gBode.DrawString(i * 10, Font1, Brushes.Green, 17, LabelPosY - 6)
            End If
            LabelPosY = LabelPosY - Sections1
        Next

        ' add heading
        gBode.DrawString("Bode Plot", fontHeading, Brushes.Black, pixelOffsetX2 + CInt(canvasW / 2) - 30, 3)
        ' write left vertical axis label: rotate 270 degrees
        gBode.RotateTransform(270)
        ' The rotation is applied first and the translation appended, so text drawn at the origin
        ' ends up centred beside the plot.
        gBode.TranslateTransform(9, pixelOffsetY + CInt(canvasH / 2), Drawing2D.MatrixOrder.Append)
        gBode.DrawString("Gain (dB)", Font1, Brushes.Green, 0, 0, sf)
        ' The transform must be reset, or every later drawing call would be rotated as well.
        gBode.ResetTransform()
        ' write right vertical axis label: rotate 90 degrees
        gBode.RotateTransform(90)
        gBode.TranslateTransform(picBodePlot.Width - 10, pixelOffsetY + (CInt(canvasH / 2)), Drawing2D.MatrixOrder.Append)
        gBode.DrawString("Phase (deg)", Font1, Brushes.Magenta, 0, 0, sf)
        gBode.ResetTransform()

        LabelPosY = picBodePlot.Height - pixelOffsetX

        For i As Integer = -5 To 5
            ' Labels step by 36 degrees, so ten divisions span -180 to 180 degrees at the same
            ' heights as the gain labels.
            gBode.DrawString(i * 36, Font1, Brushes.Magenta, picBodePlot.Width - pixelOffsetY2 + 3, LabelPosY - 6)
            LabelPosY = LabelPosY - Sections1
        Next

        ' draw vertical decade lines
        Sections3 = canvasW / 3
        ' Sections3 keeps the fraction of a decade's width, so the log lines below are not shifted
        ' by the rounding in Sections2.
        GridPosX = pixelOffsetX2 + Sections3

        For i As Integer = 0 To 1
            gBode.DrawLine(SolidPenGray, GridPosX, picBodePlot.Height - pixelOffsetX, GridPosX, pixelOffsetY)
            GridPosX = GridPosX + CInt(Sections3)
        Next

        ' draw vertical logarithmic gridlines
        For i As Integer = 0 To 2

            Xa = pixelOffsetX2 + CInt(Sections3 * i)

            For j As Integer = 2 To 9
                ' Minor lines sit at log10(j) of a decade's width. Example: with 133.33 px per
                ' decade, 2 falls 40 px and 5 falls 93 px from the decade start.
                GridPosX = Xa + CInt(Log10(j) * Sections3)
                gBode.DrawLine(SolidPenDarkGray, GridPosX, picBodePlot.Height - pixelOffsetX, GridPosX, pixelOffsetY)
            Next

        Next

        ' write horizontal axis labels
        Sections4 = pixelOffsetX2 - 6
        LabelPosY = picBodePlot.Height - pixelOffsetX + 5

        For i As Integer = 0 To 2
            ' Produces "1K", "10K" and "100K", each stepped one decade to the right.
            gBode.DrawString(10 ^ i & "K", Font1, Brushes.Black, Sections4, LabelPosY)
            Sections4 = Sections4 + (Sections2 - 3)
        Next

        gBode.DrawString("1M", Font1, Brushes.Black, Sections4, LabelPosY)
        gBode.DrawString("Freq (Hz)", Font2, Brushes.Black, pixelOffsetX2 + CInt(canvasW / 2) - 20, LabelPosY + 10)
        ' Each dashed line is inset 3 px from the frame on both sides.
        p0 = New Point(CInt(pixelOffsetX2 + 3), CInt(picBodePlot.Height - pixelOffsetX))
        P1 = New Point(CInt(picBodePlot.Width - pixelOffsetY2 - 3), CInt(picBodePlot.Height - pixelOffsetX))
        p3 = New Point(p0.X, p0.Y - Sections1)
        P4 = New Point(P1.X, p0.Y - Sections1)
        For i As Integer = 1 To 9
            ' The fifth line up matches the 0 dB and 0 degree labels, which is why that line is
            ' red.
            If i = 5 Then
                gBode.DrawLine(DashedPenRed, p3, P4)
            Else
                gBode.DrawLine(DashedPenDimGray, p3, P4)
            End If
            p3.Y = p3.Y - Sections1
            P4.Y = P4.Y - Sections1
        Next

        ' Every drawing object is created on each paint, so all of them are disposed here.
        DashedPenDimGray.Dispose()
        DashedPenRed.Dispose()
        SolidPenDarkGray.Dispose()
        SolidPenGray.Dispose()
        SolidPenBlack.Dispose()
        Font1.Dispose()
        Font2.Dispose()
        fontHeading.Dispose()
        sf.Dispose()

    End Sub

End Class
