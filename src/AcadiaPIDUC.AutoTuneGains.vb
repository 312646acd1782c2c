' Turns the auto-tune page's inputs into a frequency-domain model of the regulator's control loop,
' and uses it to search for the loop's gain and phase crossings. CalculateWcoPhaseGainAT reads the
' form controls plus the shared fields KpAT, KiAT, KdAT, LPF1AT and LPF2AT, and returns the loop
' response at one angular frequency. The two Find functions sample that response across a range to
' find where it changes sign. The gain and filter-pole handlers rebuild those shared fields from
' their numeric inputs before the Bode results are recalculated, so each field must be set before
' the model reads it. KStartingGenerator and RecalculateRequirements derive starting gains and
' target limits from the loadline value.
Imports System.Numerics

Partial Public Class AcadiaPIDUC
    Inherits System.Windows.Forms.UserControl


    ''' <summary>
    ''' Evaluates the closed-loop response at s = j*w and returns it as gain in dB and a shifted
    ''' phase in degrees. Each call re-reads every input control, so a change on the form shows up
    ''' in the next call without any cache to clear. Text boxes are converted implicitly, so a
    ''' non-numeric entry throws InvalidCastException here.
    ''' </summary>
    Private Function CalculateWcoPhaseGainAT(ByVal w As Single) As stBode
        Dim bodeValues As stBode
        Dim PhaseShift As Single
        Dim Magnitude As Single

        ' Initialize variables
        Dim Fsw As Single
        Dim RL As Single
        Dim Lo As Single
        Dim Ro As Single
        Dim NumOfPhases As Integer

        Dim bankCap1 As Single
        Dim bankEsr1 As Single
        Dim bankEsl1 As Single

        Dim bankCap2 As Single
        Dim bankEsr2 As Single
        Dim bankEsl2 As Single

        Dim bankCap3 As Single
        Dim bankEsr3 As Single
        Dim bankEsl3 As Single

        Dim bankCap4 As Single
        Dim bankEsr4 As Single
        Dim bankEsl4 As Single

        Dim N1 As Single
        Dim N2 As Single
        Dim N3 As Single
        Dim N4 As Single

        Dim Rdson As Single
        Dim HsRds As Single
        Dim LsRds As Single
        Dim RpCB As Single      ' input capacitor block resistor
        Dim LpCB As Single      ' input capacitor block inductor
        Dim Vin As Single
        Dim Vout As Single
        Dim D As Single

        Dim LoMod As Single
        Dim RoMod As Single
        Dim LoPhase As Single
        Dim RoPhase As Single

        ' Set variables
        Fsw = CDbl(txtFswAT.Text) * 1000                                ' in Hz
        ' Each input is scaled from its display unit by a fixed factor; for example, an Fsw entry
        ' of 500 becomes 500000.
        RL = CDbl(txtLoadlineAT.Text) / 1000                            ' in Kohm
        Lo = CDbl(txtLoutAT.Text) * 0.000000001                         ' in H
        Ro = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudDCR * 0.001   ' in Kohm
        ' This is an Integer, so the later divisions by it are floating point; a phase count of 0
        ' gives infinite Rdson, LoMod and RoMod rather than an exception.
        NumOfPhases = txtNumOfPhasesAT.Text

        ' Each bank is a quantity N of identical parts in parallel, so capacitance is multiplied
        ' by N while ESL and ESR are divided by N.
        N1 = nudBank1Quantity.Value
        N2 = nudBank2Quantity.Value
        N3 = nudBank3Quantity.Value
        N4 = nudBank4Quantity.Value

        ' With no parts fitted, the bank's values are only placeholders; the impedance section
        ' below replaces that bank with a large resistance instead of using them.
        If N1 = 0 Then
            bankCap1 = 0.0000000001                                         ' in F
            bankEsl1 = 0                                                    ' in H
            bankEsr1 = 0                                                    ' in Kohm
        Else
            ' Example: a capacitance entry of 22 with N1 = 4 gives 88e-6 F, and an ESR entry of 2
            ' gives 0.0005 in the same scale used for the other resistances.
            bankCap1 = CSng(nudBank1Cap.Value * 0.000001 * N1)                         ' in F
            bankEsl1 = CSng(nudBank1ESL.Value * 0.000000000001 / N1)                   ' in H
            bankEsr1 = CSng(nudBank1ESR.Value * 0.001 / N1)                            ' in Kohm
        End If

        If N2 = 0 Then
            bankCap2 = 0.0000000001                                         ' in F
            bankEsl2 = 0                                                    ' in H
            bankEsr2 = 0                                                    ' in Kohm
        Else
            bankCap2 = CSng(nudBank2Cap.Value * 0.000001 * N2)                         ' in F
            bankEsl2 = CSng(nudBank2ESL.Value * 0.000000000001 / N2)                   ' in H
            bankEsr2 = CSng(nudBank2ESR.Value * 0.001 / N2)                            ' in Kohm
        End If


        If N3 = 0 Then
            bankCap3 = 0.0000000001                                         ' in F
            bankEsl3 = 0                                                    ' in H
            bankEsr3 = 0                                                    ' in Kohm
        Else
            bankCap3 = CSng(nudBank3Cap.Value * 0.000001 * N3)                         ' in F
            bankEsl3 = CSng(nudBank3ESL.Value * 0.000000000001 / N3)                   ' in H
            bankEsr3 = CSng(nudBank3ESR.Value * 0.001 / N3)                            ' in Kohm
        End If


        If N4 = 0 Then
            bankCap4 = 0.0000000001                                         ' in F
            bankEsl4 = 0                                                    ' in H
            bankEsr4 = 0                                                    ' in Kohm
        Else
            bankCap4 = CSng(nudBank4Cap.Value * 0.000001 * N4)                         ' in F
            bankEsl4 = CSng(nudBank4ESL.Value * 0.000000000001 / N4)                   ' in H
            bankEsr4 = CSng(nudBank4ESR.Value * 0.001 / N4)                            ' in Kohm
        End If


        RpCB = CSng(nudRpcb.Value * 0.001)                                                                  ' in Kohm
        LpCB = CSng(nudLpcb.Value * 0.000000000001)                                                         ' in H
        Vin = CSng(nudVin.Value)                                                                            ' in V
        Vout = CSng(nudVout.Value)                                                                          ' in V
        ' A Vin of zero gives an infinite D rather than an exception, because the division is in
        ' Single.
        D = Vout / Vin                                                                                      ' no units
        HsRds = CSng(hsMosfet(cboHsMosfet.SelectedIndex).Rds * 0.001)                                       ' in Kohm
        LsRds = CSng(lsMosfet(cboLsMosfet.SelectedIndex).Rds * 0.001)                                       ' in Kohm
        ' Duty-weighted conduction resistance of the two MOSFETs, shared across the phases; Vin =
        ' 12, Vout = 1.2 gives D = 0.1 and (0.1*HsRds + 0.9*LsRds)/NumOfPhases.
        Rdson = (D * HsRds + (1 - D) * LsRds) / NumOfPhases                                                 ' in Kohm
        LoMod = Lo / NumOfPhases                                                                            ' in H
        ' The per-phase inductance and DCR are paralleled across all phases for the power stage,
        ' while LoPhase and RoPhase keep the single-phase values for the loadline zero.
        RoMod = Ro / NumOfPhases
        LoPhase = Lo
        RoPhase = Ro

        '----------------------------------------
        ' Constants
        '----------------------------------------
        Dim Fclk As Double = 24000000.0
        Dim FclkHold As Double = Fclk
        Dim Fsys As Double = 96000000.0
        Dim fPole1 As Double = 10000000.0
        Dim wPole1 As Double = 2 * Math.PI * fPole1
        Dim wLoadline As Double = 2 * Math.PI * loadlineBW * 1000
        Dim RLoadline As Double
        If loadlineEn Then
            RLoadline = RL
        Else
            RLoadline = 0
        End If
        Dim tau As Double = 1.0000000000000001E-07
        Dim kTau As Double = LoMod / (RoMod * tau)
        Dim wZeroLL As Double = 1 / (LoPhase / RoPhase)
        ' kTau*tau equals LoMod/RoMod, which is Lo/Ro, so wPoleLL comes out equal to wZeroLL (up
        ' to rounding) and the lead-lag factor in Peaoutcomp reduces to about 1.
        Dim wPoleLL As Double = 1 / (kTau * tau)
        Dim GainA As Double = 2
        Dim GainB As Double = 512

        ' Delay in the control loop
        Dim tConv As Double = 10 / Fsys
        Dim tFixed As Double = 3.0000000000000004E-08
        Dim tHold As Double = 1 / (2 * FclkHold)
        ' With the constants above, tDelay = 10/96e6 + 30e-9 + 1/48e6, which is about 104.2 ns +
        ' 30 ns + 20.8 ns = 155 ns.
        Dim tDelay As Double = tConv + tFixed + tHold

        Dim fPole2 As Double = 10000000.0
        Dim wPole2 As Double = 2 * Math.PI * fPole2
        Dim wLPF1 As Double = 2 * Math.PI * LPF1AT
        Dim wLPF2 As Double = 2 * Math.PI * LPF2AT

        ' Define the laplace variable
        Dim s As New Complex(0, w)

        '  --- Compensation Network
        Dim k_acg As New Complex(1 / Fclk, 0)

        Dim integr_acg As Complex
        ' The gains are scaled by 1/Fclk, so in11_acg works out to KiAT*Fclk/s and in_deriv_acg to
        ' KdAT*s/Fclk; a KiAT of zero would make the integrator term non-finite.
        integr_acg = k_acg / KiAT

        Dim deriv_acg As Complex
        deriv_acg = k_acg * KdAT

        ' The integrator (for the pid)
        Dim in11_acg As Complex
        in11_acg = 1 / (s * integr_acg)

        ' the derivative in the pid
        Dim in_deriv_acg As Complex
        in_deriv_acg = s * deriv_acg

        ' proportional + integral + derivative
        Dim comp_kp_acg As Complex
        ' Parallel PID form Kp + Ki*Fclk/s + Kd*s/Fclk; this is later cascaded with the two
        ' single-pole filters at LPF1AT and LPF2AT, which the Kpole routines must have set
        ' beforehand.
        comp_kp_acg = KpAT + in11_acg + in_deriv_acg

        ' The first low pass filter
        Dim in12_acg As Complex
        in12_acg = 1 / (1 + s / wLPF1)

        ' The second low pass filter
        Dim diff_acg As Complex
        diff_acg = 1 / (1 + s / wLPF2)

        '-----------------------------------
        ' System Functions
        '----------------------------------
        Dim htot As Complex
        Dim hloadline As Complex
        Dim f5cmp As Complex
        Dim f6 As Complex

        ' Series impedance of the power stage: the paralleled MOSFET and inductor resistance in
        ' series with the paralleled inductance.
        htot = New Complex(Rdson + RoMod, w * LoMod)
        If (N1 <> 0) Then
            ' Series impedance of one bank: its ESR, its ESL and its capacitance.
            f5cmp = bankEsr1 + (s * bankEsl1) + 1 / (s * bankCap1)                  ' z1
        Else
            ' An unfitted bank is stood in for by 1e8 ohms of real resistance, so in parallel with
            ' a fitted bank it has almost no effect; with both banks of a pair unfitted, the pair
            ' evaluates to 5e7.
            f5cmp = New Complex(100000000, 0)
        End If

        If (N2 <> 0) Then
            f6 = bankEsr2 + (s * bankEsl2) + 1 / (s * bankCap2)                     ' z2
        Else
            f6 = New Complex(100000000, 0)
        End If

        Dim Z11NoFastC As Complex
        Dim Z12 As Complex
        Dim Z13 As Complex
        Dim Z111out As Complex
        If (N3 <> 0) Then
            Z12 = bankEsr3 + (s * bankEsl3) + 1 / (s * bankCap3)                    ' z3
        Else
            Z12 = New Complex(100000000, 0)
        End If

        If (N4 <> 0) Then
            Z13 = bankEsr4 + (s * bankEsl4) + 1 / (s * bankCap4)                    ' z4
        Else
            Z13 = New Complex(100000000, 0)
        End If
        ' Banks 1 and 2 form the shunt at the node nearest the inductors, and banks 3 and 4 form
        ' the shunt after the RpCB/LpCB branch; each pair is combined in parallel as a*b/(a+b).
        Z11NoFastC = (f5cmp * f6) / (f5cmp + f6)
        Z111out = (Z12 * Z13) / (Z12 + Z13)

        hloadline = New Complex(RpCB, w * LpCB)
        Dim Z1in As Complex
        ' Voltage ratio of the ladder, taking output over input: htot in series, Z11NoFastC as a
        ' shunt, hloadline in series and Z111out as a shunt. Expanding the denominator gives
        ' htot*(Z11NoFastC+hloadline+Z111out) + Z11NoFastC*(hloadline+Z111out).
        Z1in = (Z11NoFastC * Z111out) / ((hloadline + Z111out) * (htot + Z11NoFastC) + htot * Z11NoFastC)
        Dim Z2in As Complex
        ' Equals 1/(htot + Z11NoFastC parallel with (hloadline+Z111out)), the admittance the
        ' ladder presents at its input, so the feedback term below scales input current by the
        ' loadline resistance.
        Z2in = (Z11NoFastC + hloadline + Z111out) / (htot * (Z11NoFastC + hloadline + Z111out) + Z11NoFastC * (hloadline + Z111out))

        ' Loadline feedback
        Dim Peaoutcomp As Complex
        ' With loadlineEn off, RLoadline is 0, so this term and the feedback part of the
        ' closed-loop expression vanish and value reduces to the forward path alone.
        Peaoutcomp = RLoadline * ((1 + s / wZeroLL) / (1 + s / wPoleLL)) * (wLoadline / (wLoadline + s))

        ' Delay of the control loop
        Dim delayCmp As New Complex(Math.Cos(w * tDelay), -Math.Sin(w * tDelay))

        Dim hPole1 As Complex
        hPole1 = wPole1 / (wPole1 + s)
        Dim hPole2 As Complex
        hPole2 = wPole2 / (wPole2 + s)
        ' Example: an Fsw entry of 500 gives 5e5/96e6, about 0.0052.
        Dim hFsw As New Complex(Fsw / Fsys, 0)

        ' Calculate the calculated loop gain
        Dim calculated_loop_gain As Complex
        ' The fixed gain factor is 2*512 = 1024; the pure delay enters as e^(-j*w*tDelay).
        calculated_loop_gain = (GainA * GainB) * delayCmp * hPole2 * hPole1 * in12_acg * diff_acg * comp_kp_acg

        Dim value As Complex
        ' Closed-loop form G*Z1in/(1 + G*Z2in*Peaoutcomp), where G is the loop gain times hFsw and
        ' Vin.
        value = calculated_loop_gain * hFsw * Vin * Z1in / (1 + calculated_loop_gain * hFsw * Vin * Z2in * Peaoutcomp)

        ' Converting Complex value to standard Magnitude and PhaseShift
        PhaseShift = CSng(180 / Math.PI * Math.Atan2(value.Imaginary, value.Real))
        ' Atan2 returns (-180, 180], and shifting by 180 maps a raw -180 to 0. Example: -135
        ' becomes 45, and +30 becomes -150. The search for a zero phase then looks for a raw phase
        ' of ±180.
        If PhaseShift <= 0 And PhaseShift >= -360 Then
            PhaseShift += 180
        Else
            PhaseShift -= 180
        End If
        ' A zero magnitude gives a gain of negative infinity here.
        Magnitude = CSng(20 * Math.Log10(Complex.Abs(value)))

        bodeValues.Phase = PhaseShift
        bodeValues.Gain = Magnitude
        Return bodeValues
    End Function

    ''' <summary>
    ''' Coarse search over 11 evenly spaced samples from wLower to wUpper, using steps of one tenth
    ''' of the span. It returns the first sample whose gain in dB has the opposite sign to the
    ''' previous sample. If there is no sign change, it returns the last sample, which is wUpper up
    ''' to Single rounding. Example: with 1000 and 2000, gain positive at 1300 and negative at 1400,
    ''' it returns 1400.
    ''' </summary>
    Private Function FindCrossoverFreqAT(ByVal wLower As Single, ByVal wUpper As Single) As Single
        Dim wInterval As Single     ' in rad/s
        Dim wIndex As Single
        Dim GainValue As Single
        Dim GainMultiply As Single
        Dim i As Integer

        wInterval = (wUpper - wLower) * 0.1
        wIndex = wLower - wInterval
        GainMultiply = 1

        ' GainMultiply starts at 1, so the first sample stops the loop only if its gain is already
        ' negative.
        For i = 0 To 10
            wIndex += wInterval
            GainValue = CalculateWcoPhaseGainAT(wIndex).Gain
            ' A sample with exactly 0 dB gives a product of 0, which is not below zero, and then
            ' sets GainMultiply to 0, so no later sign change is detected.
            If GainValue * GainMultiply < 0 Then Exit For
            GainMultiply = GainValue
        Next

        ' Return crossover frequency
        Return wIndex
    End Function

    ''' <summary>
    ''' Same 11-point search as FindCrossoverFreqAT, but on the shifted phase from
    ''' CalculateWcoPhaseGainAT, so it stops where the raw phase passes ±180. The same rules apply
    ''' for the first sample, for an exact zero and for the return of wUpper when no change is
    ''' found.
    ''' </summary>
    Private Function FindWcoAtPM0AT(ByVal wLower As Single, ByVal wUpper As Single) As Single
        Dim wInterval As Single     ' in rad/s
        Dim wIndex As Single
        Dim PhaseValue As Single
        Dim PhaseMultiply As Single
        Dim i As Integer

        wInterval = (wUpper - wLower) * 0.1
        wIndex = wLower - wInterval
        PhaseMultiply = 1

        For i = 0 To 10
            wIndex += wInterval
            PhaseValue = CalculateWcoPhaseGainAT(wIndex).Phase
            If PhaseValue * PhaseMultiply < 0 Then Exit For
            PhaseMultiply = PhaseValue
        Next

        ' Return crossover frequency
        Return wIndex
    End Function

    Private Sub nudKpAT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKpAT.ValueChanged
        ' Nothing runs until formLoaded is set, so value changes raised while the controls are
        ' being filled don't evaluate the model on partial inputs.
        If formLoaded = True Then

            ' Calculate the proportional gain of the controller
            CalculateKpAT()

            ' Recalculate the Bode Plot
            ATCrossoverFreq = -1
            ATPhaseMargin = -1
            ATGainMargin = -1
            ' The three results are first set to -1 so that any result CalculateBodePhaseGainAT
            ' leaves at -1 shows as "---" or "N/A" rather than an old value; this same block is
            ' repeated in each gain and pole handler.
            CalculateBodePhaseGainAT()

            If ATCrossoverFreq = -1 Then
                txtFcoAT.Text = "---"
            Else
                txtFcoAT.Text = Format(ATCrossoverFreq / 1000, "##0.0")
            End If

            If ATPhaseMargin = -1 Then
                txtPMAT.Text = "N/A"
            Else
                txtPMAT.Text = Format(ATPhaseMargin, "##0.0")
            End If

            If ATGainMargin = -1 Then
                txtGMAT.Text = "N/A"
            Else
                txtGMAT.Text = Format(ATGainMargin, "##0.0")
            End If
        End If
    End Sub

    ' Calculate the proportional gain of the controller
    Private Sub CalculateKpAT()
        Dim ValueInt As Integer
        Dim Value32bit As String
        Dim B_actual As Single
        Dim E_actual As Single

        ' The 6-character string from Int2Bin is split so that its first four characters give B
        ' and its last two give E, and Kp = (4+E)*2^(B-13).
        ValueInt = ModifyKp(nudKpAT.Value, txtNumOfPhasesAT.Text)
        Value32bit = Int2Bin(ValueInt, 6)

        B_actual = Bin2Int(Value32bit.Substring(0, 4), False)
        E_actual = Bin2Int(Value32bit.Substring(4, 2), False)
        KpAT = (4 + E_actual) * 2 ^ (B_actual - 13)
        lblKpAT.Text = Format(KpAT, "##0.0000")
    End Sub

    Private Sub nudKiAT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKiAT.ValueChanged
        If formLoaded = True Then
            ' Calculate the integral gain of the controller
            CalculateKiAT()

            ATCrossoverFreq = -1
            ATPhaseMargin = -1
            ATGainMargin = -1
            CalculateBodePhaseGainAT()

            If ATCrossoverFreq = -1 Then
                txtFcoAT.Text = "---"
            Else
                txtFcoAT.Text = Format(ATCrossoverFreq / 1000, "##0.0")
            End If

            If ATPhaseMargin = -1 Then
                txtPMAT.Text = "N/A"
            Else
                txtPMAT.Text = Format(ATPhaseMargin, "##0.0")
            End If

            If ATGainMargin = -1 Then
                txtGMAT.Text = "N/A"
            Else
                txtGMAT.Text = Format(ATGainMargin, "##0.0")
            End If
        End If
    End Sub

    ' Calculate the integral gain of the controller
    Private Sub CalculateKiAT()
        Dim ValueInt As Integer
        Dim Value32bit As String
        Dim B_actual As Single
        Dim E_actual As Single

        ' Unlike Kp and Kd, the integral setting is used without ModifyKp/ModifyKd or the phase
        ' count.
        ValueInt = nudKiAT.Value
        Value32bit = Int2Bin(ValueInt, 6)

        B_actual = Bin2Int(Value32bit.Substring(0, 4), False)
        E_actual = Bin2Int(Value32bit.Substring(4, 2), False)
        ' Because of the 2^(B-23) scale, KiAT is at least 4*2^-23, so it is never zero whatever B
        ' and E are decoded.
        KiAT = (4 + E_actual) * 2 ^ (B_actual - 23)
        lblKiAT.Text = Format(KiAT, "##0.0000")
    End Sub

    Private Sub nudKdAT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKdAT.ValueChanged
        If formLoaded = True Then
            ' Calculate the derivative gain of the controller
            CalculateKdAT()

            ATCrossoverFreq = -1
            ATPhaseMargin = -1
            ATGainMargin = -1
            CalculateBodePhaseGainAT()

            If ATCrossoverFreq = -1 Then
                txtFcoAT.Text = "---"
            Else
                txtFcoAT.Text = Format(ATCrossoverFreq / 1000, "##0.0")
            End If

            If ATPhaseMargin = -1 Then
                txtPMAT.Text = "N/A"
            Else
                txtPMAT.Text = Format(ATPhaseMargin, "##0.0")
            End If

            If ATGainMargin = -1 Then
                txtGMAT.Text = "N/A"
            Else
                txtGMAT.Text = Format(ATGainMargin, "##0.0")
            End If
        End If
    End Sub

    Private Sub CalculateKdAT()
        Dim ValueInt As Integer
        Dim Value32bit As String
        Dim B_actual As Single
        Dim E_actual As Single

        ValueInt = ModifyKd(nudKdAT.Value, txtNumOfPhasesAT.Text)
        Value32bit = Int2Bin(ValueInt, 6)

        B_actual = Bin2Int(Value32bit.Substring(0, 4), False)
        E_actual = Bin2Int(Value32bit.Substring(4, 2), False)
        ' Same mantissa and exponent form as Kp and Ki, but with an offset of 10.
        KdAT = (4 + E_actual) * 2 ^ (B_actual - 10)

        lblKdAT.Text = Format(KdAT, "##0.0000")
    End Sub

    Private Sub nudKpole1AT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKpole1AT.ValueChanged
        If formLoaded = True Then
            CalculateKpole1AT()

            ' Recalculate Freq Crossover
            ATCrossoverFreq = -1
            ATPhaseMargin = -1
            ATGainMargin = -1
            CalculateBodePhaseGainAT()

            If ATCrossoverFreq = -1 Then
                txtFcoAT.Text = "---"
            Else
                txtFcoAT.Text = Format(ATCrossoverFreq / 1000, "##0.0")
            End If

            If ATPhaseMargin = -1 Then
                txtPMAT.Text = "N/A"
            Else
                txtPMAT.Text = Format(ATPhaseMargin, "##0.0")
            End If

            If ATGainMargin = -1 Then
                txtGMAT.Text = "N/A"
            Else
                txtGMAT.Text = Format(ATGainMargin, "##0.0")
            End If
        End If
    End Sub

    Private Sub CalculateKpole1AT()
        Dim kpoleInt As Integer
        Dim kpole32bit As String
        Dim B_actual As Single
        Dim E_actual As Single
        Dim KpoleActual As Single

        ' Here B and E are split arithmetically as kpoleInt\4 and kpoleInt Mod 4 instead of from
        ' the binary string.
        kpoleInt = ModifyKpoles(nudKpole1AT.Value, txtNumOfPhasesAT.Text)
        kpole32bit = Int2Bin(kpoleInt, 4)
        B_actual = Math.Floor(kpoleInt / 4)
        E_actual = kpoleInt Mod 4
        ' Example: kpoleInt = 22 gives B = 5 and E = 2, so KpoleActual = 6*2^-4 = 0.375.
        KpoleActual = (4 + E_actual) * 2 ^ (B_actual - 9)

        ' Continuing the example, 0.375*48e6/(pi*sqrt(2.359375)) is about 3.73e6, shown as 3730.1.
        ' When KpoleActual reaches about 0.828, the root of K^2 + 4K - 4, the radicand is zero or
        ' negative, so LPF1AT becomes infinite or NaN.
        LPF1AT = KpoleActual * 48000000 / (Math.PI * (4 - 4 * KpoleActual - KpoleActual ^ 2) ^ (1 / 2))
        lblLPF1AT.Text = Format(KpoleActual, "##0.0000")
        txtKpole1AT.Text = Format(LPF1AT / 1000, "###0.0")
    End Sub

    Private Sub nudKpole2AT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKpole2AT.ValueChanged
        If formLoaded = True Then
            CalculateKpole2AT()

            ' Recalculate Freq Crossover
            ATCrossoverFreq = -1
            ATPhaseMargin = -1
            ATGainMargin = -1
            CalculateBodePhaseGainAT()

            If ATCrossoverFreq = -1 Then
                txtFcoAT.Text = "---"
            Else
                txtFcoAT.Text = Format(ATCrossoverFreq / 1000, "##0.0")
            End If

            If ATPhaseMargin = -1 Then
                txtPMAT.Text = "N/A"
            Else
                txtPMAT.Text = Format(ATPhaseMargin, "##0.0")
            End If

            If ATGainMargin = -1 Then
                txtGMAT.Text = "N/A"
            Else
                txtGMAT.Text = Format(ATGainMargin, "##0.0")
            End If
        End If
    End Sub

    Private Sub CalculateKpole2AT()
        Dim kpoleInt As Integer
        Dim kpole32bit As String
        Dim B_actual As Single
        Dim E_actual As Single
        Dim KpoleActual As Single

        kpoleInt = ModifyKpoles(nudKpole2AT.Value, txtNumOfPhasesAT.Text)
        kpole32bit = Int2Bin(kpoleInt, 4)
        B_actual = Math.Floor(kpoleInt / 4)
        E_actual = kpoleInt Mod 4
        KpoleActual = (4 + E_actual) * 2 ^ (B_actual - 8)

        ' Same conversion as LPF1AT but with a 2^(B-8) scale and 24e6. For kpoleInt = 22,
        ' KpoleActual = 0.75 and LPF2AT is about 8.66e6.
        LPF2AT = KpoleActual * 24000000 / (Math.PI * (4 - 4 * KpoleActual - KpoleActual ^ 2) ^ (1 / 2))
        lblLPF2AT.Text = Format(KpoleActual, "##0.0000")
        txtKpole2AT.Text = Format(LPF2AT / 1000, "###0.0")
    End Sub

    Private Sub btnKillSwitch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKillSwitch.Click
        ' Only clears ContinueAutoTune; the click stops nothing else by itself.
        ContinueAutoTune = False
    End Sub


    Private Sub btnShowLimits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowLimits.Click
        Dim ShowLimitsForm As New AcadiaPIDUC_Requirements(txtFcoReqMin, txtFcoAT, txtFcoReqMax, _
                                                                      txtFoAT, txtFoReqMin, txtZero1AT, txtZero2AT, txtFoReqMax, _
                                                                      txtPMReqMin, txtPMAT, txtPMReqMax, txtGMReqMin, txtGMAT, txtGMReqMax, _
                                                                      txtFactorReqMin, lblKdAT, lblLPF1AT, lblLPF2AT, txtFactorReqMax)
        ' Show is non-modal, so this control stays usable. The requirements form receives these
        ' text boxes and labels themselves rather than their current text.
        ShowLimitsForm.Show()
    End Sub

    Private Sub btnShowCurrentPoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowCurrentPoints.Click
        ' Lists PointsCalculator for indices 0 to 4, the same five candidates as the rows of
        ' KStartingGenerator.
        MsgBox("Iterator: 0, Points = " & PointsCalculator(0) & Environment.NewLine & _
               "Iterator: 1, Points = " & PointsCalculator(1) & Environment.NewLine & _
               "Iterator: 2, Points = " & PointsCalculator(2) & Environment.NewLine & _
               "Iterator: 3, Points = " & PointsCalculator(3) & Environment.NewLine & _
               "Iterator: 4, Points = " & PointsCalculator(4) & Environment.NewLine)
    End Sub

    Private Sub RecalculateRequirements()

        ' Recalculate Freq Crossover
        Dim _Rload As Single
        _Rload = txtLoadlineAT.Text

        Dim RequirementValue As Single
        ' Each limit is a quadratic in the loadline entry as typed, without the /1000 applied in
        ' the model. For an entry of 1, the limits are Fco 36 to 51, PM 71 to 90 and GM 16 to 25
        ' after Math.Round, which rounds halves to even.
        RequirementValue = 17.28 * (_Rload ^ 2) - 65.28 * _Rload + 84.48
        txtFcoReqMin.Text = Math.Round(RequirementValue)

        RequirementValue = 20.28 * (_Rload ^ 2) - 86.84 * _Rload + 117.52
        txtFcoReqMax.Text = Math.Round(RequirementValue)

        RequirementValue = -13.92 * (_Rload ^ 2) + 59.04 * _Rload + 25.92
        txtPMReqMin.Text = Math.Round(RequirementValue)

        RequirementValue = -15.08 * (_Rload ^ 2) + 56.68 * _Rload + 48.88
        txtPMReqMax.Text = Math.Round(RequirementValue)

        RequirementValue = -2.02 * (_Rload ^ 2) + 11.81 * _Rload + 6.53
        txtGMReqMin.Text = Math.Round(RequirementValue)

        RequirementValue = -6.81 * (_Rload ^ 2) + 20.75 * _Rload + 10.712
        txtGMReqMax.Text = Math.Round(RequirementValue)

    End Sub

    Private Function KStartingGenerator() As Integer(,)
        Dim iterator As Integer
        Dim _Lload As Single
        _Lload = txtLoadlineAT.Text
        ' A 5-by-5 array, since the bounds 4 are inclusive: one row per candidate, holding kp, ki,
        ' kd, Kpole1 and Kpole2 in columns 0 to 4.
        Dim _array As Integer(,) = New Integer(4, 4) {} ' (row,column)


        For iterator = 0 To 4
            Dim _kp As Integer = 0
            Dim _ki As Integer = 0
            Dim _kd As Integer = 0
            Dim _Kpole1 As Integer = 0
            Dim _Kpole2 As Integer = 0

            Dim _kpMax As Integer
            Dim _kiMin As Integer
            Dim _kdMin As Integer

            ' The Double results are stored in Integers with round-half-to-even. For an entry of
            ' 1, _kpMax = 47.27 becomes 47, _kdMin is 42, and _kiMin = 44.5 becomes 44.
            _kpMax = -6.5938 * _Lload + 53.865
            If _kpMax < 0 Then _kpMax = 0
            _kdMin = -7.5 * _Lload + 49.5
            If _kdMin < 0 Then _kdMin = 0
            ' Only _kpMax and _kdMin are clamped at 0; for entries above about 6.6 both become 0,
            ' and every kd in the rows is then 0.
            _kiMin = (_kpMax + _kdMin) / 2

            ' kp and ki are fixed per row, while kd steps from _kdMin up to _kpMax. For an entry
            ' of 1 the kd values are 42, 43, 44, 46 and 47, with 45.5 rounding to the even 46.
            Select Case iterator
                Case 0
                    _kp = 28
                    _ki = 27
                    _kd = _kdMin

                Case 1
                    _kp = 30
                    _ki = 24
                    _kd = (_kdMin + _kiMin) / 2

                Case 2
                    _kp = 32
                    _ki = 30
                    _kd = _kiMin

                Case 3
                    _kp = 34
                    _ki = 33
                    _kd = (_kiMin + _kpMax) / 2

                Case 4
                    _kp = 36
                    _ki = 36
                    _kd = _kpMax
            End Select

            ' The pole settings depend only on the loadline entry, so every row gets the same
            ' pair; an entry of 1 gives 9 and 5.
            _Kpole1 = 3.71 * _Lload + 5.46
            _Kpole2 = 2.85 * _Lload + 2.16


            _array(iterator, 0) = _kp
            _array(iterator, 1) = _ki
            _array(iterator, 2) = _kd
            _array(iterator, 3) = _Kpole1
            _array(iterator, 4) = _Kpole2
        Next

        Return _array
    End Function

    Public Property LoopNumber() As Integer
        Get
            ' _loopNumber selects which loop's DCR CalculateWcoPhaseGainAT reads from the selected
            ' device in GlobalVariables.
            Return _loopNumber
        End Get
        Set(ByVal value As Integer)
            _loopNumber = value
        End Set
    End Property

End Class
