' Models the frequency response of a multiphase buck regulator under a digital PID compensator,
' for use in auto-tuning. Each gain or pole control handler first decodes a register value into a
' shared field: KpAT, KiAT, KdAT, LPF1AT or LPF2AT. It then resets the crossover, phase-margin and
' gain-margin results to -1, recomputes them through CalculateBodePhaseGainAT, and shows them.
' CalculateWcoPhaseGainAT evaluates the loop at one angular frequency from those fields and the
' power-stage controls. The two Find functions sweep that evaluation across a range to bracket a
' sign change. Other members derive requirement limits and five starting gain sets from the load
' line.
Imports System.Numerics

Partial Public Class EvsanorPIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The stored index picks which LoopNumber record of the selected device supplies the inductor
    ''' DCR in CalculateWcoPhaseGainAT, so it must be set before any response is computed.
    ''' </summary>
    Public Property LoopNumber() As Integer
        Get
            Return _loopNumber
        End Get
        Set(ByVal Value As Integer)
            _loopNumber = Value
        End Set
    End Property

    '***********************************************AUTO TUNING***********************************************

    ''' <summary>
    ''' Calculates Phase and Gain at Wco.
    ''' </summary>
    ''' <param name="w">W crossover value (rads/sec).</param>
    ''' <returns>stBode structure (Phase and Gain).</returns>
    Private Function CalculateWcoPhaseGainAT(ByVal w As Single) As stBode
        ' Evaluates the loop at s = jw, so w is in rad/s. The result depends on KpAT, KiAT, KdAT,
        ' LPF1AT and LPF2AT, which must already hold values decoded by the Calculate*AT methods.
        Dim Phase, Gain As Single
        Dim Fsw As Single
        Dim Vloadline As Single 'A/V
        Dim Loutup As Single 'H
        Dim Routup As Single 'Ohm

        Dim Lesl1, Resr1, Cbank1 As Single
        Dim Lesl2, Resr2, Cbank2 As Single
        Dim Lesl3, Resr3, Cbank3 As Single
        Dim Lesl4, Resr4, Cbank4 As Single
        Dim Bank1Quantity As Single
        Dim Bank2Quantity As Single
        Dim Bank3Quantity As Single
        Dim Bank4Quantity As Single

        Dim Rpcb As Single
        Dim Lpcb As Single
        Dim Vin As Single
        Dim Vout As Single

        Dim Np As Integer
        Dim Rhs, Rls As Single
        Dim Vduty As Single
        Dim Rloutup As Single

        Dim Rfilters, Lfilters As Single

        ' Converts entries to base units: switching frequency from kHz to Hz, load line divided by
        ' 1000, output inductance from nH to H, and DCR from mΩ to Ω.
        Fsw = CDbl(txtFswAT.Text) * 1000
        Vloadline = CDbl(txtLoadlineAT.Text) / 1000
        Loutup = CDbl(txtLoutAT.Text) * (10 ^ -9)
        Routup = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudDCR * (10 ^ -3)

        ' Np is the count of parallel phases; the MOSFET resistance, inductance and DCR below are
        ' divided by it.
        Np = CInt(txtNumOfPhasesAT.Text)

        'Bank1
        Bank1Quantity = nudBank1Quantity.Value
        ' Identical capacitors in parallel: capacitance in µF multiplies by the quantity, while
        ' ESL in pH and ESR in mΩ divide by it. An empty bank keeps a tiny nonzero capacitance and
        ' is later given a 1e8 Ω impedance instead.
        If Bank1Quantity = 0 Then
            Cbank1 = 10 ^ -10
            Lesl1 = 0
            Resr1 = 0
        Else
            Cbank1 = CDbl(nudBank1Cap.Value) * (10 ^ -6) * Bank1Quantity
            Lesl1 = CDbl(nudBank1ESL.Value) * (10 ^ -12) / Bank1Quantity
            Resr1 = CDbl(nudBank1ESR.Value) * (10 ^ -3) / Bank1Quantity
        End If

        'Bank2
        Bank2Quantity = nudBank2Quantity.Value
        If Bank2Quantity = 0 Then
            Cbank2 = 10 ^ -10
            Lesl2 = 0
            Resr2 = 0
        Else
            Cbank2 = CDbl(nudBank2Cap.Value) * (10 ^ -6) * Bank2Quantity
            Lesl2 = CDbl(nudBank2ESL.Value) * (10 ^ -12) / Bank2Quantity
            Resr2 = CDbl(nudBank2ESR.Value) * (10 ^ -3) / Bank2Quantity
        End If

        'Bank3
        Bank3Quantity = nudBank3Quantity.Value
        If Bank3Quantity = 0 Then
            Cbank3 = 10 ^ -10
            Lesl3 = 0
            Resr3 = 0
        Else
            Cbank3 = CDbl(nudBank3Cap.Value) * (10 ^ -6) * Bank3Quantity
            Lesl3 = CDbl(nudBank3ESL.Value) * (10 ^ -12) / Bank3Quantity
            Resr3 = CDbl(nudBank3ESR.Value) * (10 ^ -3) / Bank3Quantity
        End If

        'Bank4
        Bank4Quantity = nudBank4Quantity.Value
        If Bank4Quantity = 0 Then
            Cbank4 = 10 ^ -10
            Lesl4 = 0
            Resr4 = 0
        Else
            Cbank4 = CDbl(nudBank4Cap.Value) * (10 ^ -6) * Bank4Quantity
            Lesl4 = CDbl(nudBank4ESL.Value) * (10 ^ -12) / Bank4Quantity
            Resr4 = CDbl(nudBank4ESR.Value) * (10 ^ -3) / Bank4Quantity
        End If

        Rpcb = CDbl(nudRpcb.Value) * (10 ^ -3)
        Lpcb = CDbl(nudLpcb.Value) * (10 ^ -12)
        Vin = nudVin.Value
        Vout = nudVout.Value

        ' Duty ratio from the ideal buck relation, used to weight conduction resistance between
        ' the two switches.
        Vduty = Vout / Vin

        Rhs = CDbl(hsMosfet(cboHsMosfet.SelectedIndex).Rds) * (10 ^ -3)
        Rls = CDbl(lsMosfet(cboLsMosfet.SelectedIndex).Rds) * (10 ^ -3)

        ' Example: Vin 12 and Vout 1.2 give duty 0.1; with Rhs 5 mΩ, Rls 2 mΩ and Np 4, Rloutup =
        ' (0.5 + 1.8) / 4 = 0.575 mΩ.
        Rloutup = ((Vduty * Rhs) + ((1 - Vduty) * Rls)) / Np
        ' Lfilters and Rfilters treat the Np phase inductors as paralleled, while Lphase and
        ' Rphase keep the single-phase values.
        Lfilters = Loutup / Np
        Rfilters = Routup / Np

        Dim Lphase As Single
        Dim Rphase As Single
        Lphase = Loutup
        Rphase = Routup

        Dim Fci As Double
        Fci = 24 * (10 ^ 6)   '24MHz

        Dim Fs As Double
        ' Fs equals Fci; only Tu below reads it.
        Fs = Fci

        Dim Fcd As Double
        Fcd = 96 * (10 ^ 6)   '96MHz
        Dim Wcd As Double
        Wcd = 2 * Math.PI * Fcd

        Dim Fcu As Double
        Fcu = 10 * (10 ^ 6)   '10MHz
        Dim Wcu As Double
        Wcu = 2 * Math.PI * Fcu

        Dim Fvp As Double
        ' Already angular: AvpBW in kHz times 1000 times 2π, despite the F prefix.
        Fvp = 2 * Math.PI * AvpBW * (10 ^ 3)

        Dim Flp1 As Double
        Flp1 = 1 * (10 ^ 6)  '1 MHz

        Dim Wofse As Double
        Wofse = 2 * Math.PI * Flp1   'rad/seg

        Dim Vloadlinegain As Double
        ' With the load line disabled, Zhs becomes zero, the feedback term in Hloop drops out and
        ' Hloop reduces to its forward path.
        If loadlineEn = True Then
            Vloadlinegain = Vloadline 'A/V
        Else
            Vloadlinegain = 0 'A/V
        End If

        'Sense network
        Dim Tsns As Double
        Tsns = 1.0000000000000001E-07
        Dim Ksns As Double
        ' Ksns·Tsns reduces to Lfilters/Rfilters, so Wpsns equals Rfilters/Lfilters; Wzsns uses
        ' the single-phase Rphase/Lphase.
        Ksns = Lfilters / (Rfilters * Tsns)
        Dim Wzsns As Double
        Wzsns = 1 / (Lphase / Rphase)
        Dim Wpsns As Double
        Wpsns = 1 / (Ksns * Tsns)

        Dim Kpwm As Double
        Kpwm = 2
        Dim Kadc As Double
        Kadc = 1016

        'Period of time
        Dim Ti, Td, Tu As Double
        Ti = 10 / Fcd
        Td = 3.0000000000000004E-08
        Tu = 1 / (2 * Fs)
        Dim Tc As Double
        ' Total loop delay. Ti ≈ 104.2 ns (10 cycles of 96 MHz), Td = 30 ns, and Tu ≈ 20.8 ns
        ' (half a 24 MHz cycle), so Tc ≈ 155 ns.
        Tc = Ti + Td + Tu

        Dim F0gt As Double
        F0gt = 10000000
        Dim Wogt As Double
        Wogt = 2 * Math.PI * F0gt

        Dim Wclp1 As Double
        ' LPF1AT and LPF2AT are in Hz as set by CalculateKpole1AT and CalculateKpole2AT; the 2π
        ' factor gives rad/s corners.
        Wclp1 = 2 * Math.PI * LPF1AT
        Dim Wclp2 As Double
        Wclp2 = 2 * Math.PI * LPF2AT

        'START POINT-------------------------------------------------------------------------------
        Dim s As Complex
        s = New Complex(0, w)

        ' Adc is one period of Fci. Inverting s·Adc/KiAT in Xc1 gives KiAT·Fci/s, the integral
        ' term, and Kdc gives KdAT·s/Fci, the derivative term.
        Dim Adc As New Complex(1 / Fci, 0)

        Dim KpATR As Complex
        KpATR = Adc / KiAT
        Dim Kdc As Complex
        Kdc = Adc * KdAT

        'Analog Compensator
        Dim Xc1 As Complex
        Xc1 = 1 / (s * KpATR)
        Dim XcPID As Complex
        XcPID = s * Kdc

        Dim Gc As Complex
        ' Parallel PID form: proportional, integral and derivative terms are summed.
        Gc = KpAT + Xc1 + XcPID

        Dim fclp1 As Complex
        Dim fclp2 As Complex
        ' Single-pole low-pass filters at the two decoded pole frequencies; each has unit gain at
        ' DC and −45° at its corner.
        fclp1 = 1 / (1 + (s / Wclp1))
        fclp2 = 1 / (1 + (s / Wclp2))

        'Power Stage
        Dim Zp1 As Complex
        ' Series impedance of the paralleled phase inductors, including the duty-weighted switch
        ' resistance.
        Zp1 = New Complex(Rloutup + Rfilters, w * Lfilters)

        Dim Zbank1, Zbank2, Zbank3, Zbank4 As Complex
        ' An empty bank gets a 1e8 Ω resistance, so it barely loads the parallel combinations Zp3
        ' and Zp4. For example, Zp3 is about Zbank1 when bank 2 is empty.
        If Bank1Quantity <> 0 Then
            Zbank1 = (Resr1 + (s * Lesl1)) + (1 / (s * Cbank1))
        Else
            Zbank1 = New Complex(1.0E+08, 0)
        End If
        If Bank2Quantity <> 0 Then
            Zbank2 = (Resr2 + (s * Lesl2)) + (1 / (s * Cbank2))
        Else
            Zbank2 = New Complex(1.0E+08, 0)
        End If
        If Bank3Quantity <> 0 Then
            Zbank3 = (Resr3 + (s * Lesl3)) + (1 / (s * Cbank3))
        Else
            Zbank3 = New Complex(1.0E+08, 0)
        End If
        If Bank4Quantity <> 0 Then
            Zbank4 = (Resr4 + (s * Lesl4)) + (1 / (s * Cbank4))
        Else
            Zbank4 = New Complex(1.0E+08, 0)
        End If

        Dim Zp3 As Complex
        Dim Zp4 As Complex
        Zp3 = (Zbank1 * Zbank2 / (Zbank1 + Zbank2))
        Zp4 = (Zbank3 * Zbank4 / (Zbank3 + Zbank4))

        Dim Zpcb As Complex
        Zpcb = New Complex(Rpcb, w * Lpcb)

        Dim Zp5 As Complex
        Dim Zp5ro As Complex
        ' Ladder of Zp1 in series, Zp3 shunt, Zpcb in series, Zp4 shunt. Zp5 expands to the
        ' voltage ratio from switch node to the Zp4 node. Zp5ro is 1/(Zp1 + Zp3‖(Zpcb+Zp4)), the
        ' inductor current per volt at the switch node.
        Zp5 = ((Zp3 * Zp4) / ((Zpcb + Zp4) * (Zp1 + Zp3) + (Zp1 * Zp3)))
        Zp5ro = ((Zp3 + Zpcb + Zp4) / (Zp1 * (Zp3 + Zpcb + Zp4) + (Zp3 * (Zpcb + Zp4))))

        'Hs
        Dim Zhs As Complex
        ' Current feedback: the load-line gain times a lead-lag set by Wzsns and Wpsns, times a
        ' single pole at Fvp.
        Zhs = Vloadlinegain * ((1 + (s / Wzsns)) / (1 + (s / Wpsns))) * (Fvp / (Fvp + s))

        'Feedback network
        Dim Zsns As Complex
        Zsns = ((Zp4 * ((Zpcb * (Zp1 + Zp3)) + (Zp1 * Zp3))) / ((Zp4 + Zpcb) * (Zp1 + Zp3) + (Zp1 * Zp3)))

        Dim Hi As Complex
        Hi = ((1 - (Zsns / Zp4)) * Zp3) / (Zp3 + Zp1)

        'Transfer Function
        Dim HCOCurrentWci As Complex
        ' Pure delay e^(−jwTc): unit magnitude with phase −wTc. At w = 2π·100 kHz and Tc ≈ 155 ns
        ' it contributes about −5.6°.
        HCOCurrentWci = New Complex(Math.Cos(w * Tc), -Math.Sin(w * Tc))

        Dim HCOSecLoopVCurrent As Complex
        HCOSecLoopVCurrent = New Complex(1 / Vout, 0)

        Dim fu As Complex
        fu = Wcu / (Wcu + s)

        Dim fgt As Complex
        fgt = Wogt / (Wogt + s)

        Dim AQZoh As Complex
        ' Ratio of switching frequency to the 96 MHz clock, applied as a real scale factor.
        AQZoh = New Complex(Fsw / Fcd, 0)

        Dim Hcomp As Complex
        ' Compensator chain: fixed gain Kpwm·Kadc = 2032, delay, two 10 MHz poles, the two decoded
        ' low-pass poles and the PID.
        Hcomp = (Kpwm * Kadc) * HCOCurrentWci * fgt * fu * fclp1 * fclp2 * Gc

        Dim Hloop As Complex
        ' The forward path Hcomp·AQZoh·Vin·Zp5 gives output voltage. The denominator closes the
        ' load-line loop through the inductor current (Zp5ro) and the sense path Zhs.
        Hloop = Hcomp * AQZoh * Vin * Zp5 / (1 + Hcomp * AQZoh * Vin * Zp5ro * Zhs)

        'Compute magnitude/phase
        Phase = (180 / Math.PI) * Math.Atan2(Hloop.Imaginary, Hloop.Real)

        ' Atan2 yields −180..180°. Non-positive phases gain 180 and positive ones lose 180, so a
        ' loop phase of −135° is reported as 45°, and 0 corresponds to a loop phase of ±180°.
        If Phase <= 0 And Phase >= -360 Then
            Phase += 180
        Else
            Phase -= 180
        End If

        ' 0 dB where |Hloop| is 1, so a sign change in Gain across samples brackets the gain
        ' crossover.
        Gain = 20 * Math.Log10(Complex.Abs(Hloop))

        Dim ReturnData As stBode
        ReturnData.Phase = Phase
        ReturnData.Gain = Gain

        Return ReturnData

    End Function

    ''' <summary>
    ''' Calculates Wco when Gain achieves 0 based on given crossover frequency range.
    ''' </summary>
    ''' <param name="wLower">Minimum crossover frequency (rads/sec).</param>
    ''' <param name="wUpper">Maximum crossover frequency (rads/sec).</param>
    ''' <returns>Wco or crossover frequency (rads/sec).</returns>
    Private Function FindCrossoverFreqAT(ByVal wLower As Single, ByVal wUpper As Single) As Single

        Dim Gain As Single
        ' LastGain starts positive, so a negative gain at wLower ends the sweep at the first
        ' sample and returns wLower.
        Dim LastGain As Single = 1
        Dim Interval As Single
        Dim w As Single

        ' Ten equal steps: w starts one step below wLower and the loop runs 11 times, sampling
        ' wLower through wUpper. For example, 1e5 to 2e5 rad/s samples every 1e4.
        Interval = (wUpper - wLower) * 0.1

        w = wLower - Interval

        For k = 0 To 10
            w += Interval
            Gain = CalculateWcoPhaseGainAT(w).Gain

            ' The strict test ignores an exact zero. The function returns the upper end of the
            ' bracketing step without interpolating, and returns wUpper (within Single rounding)
            ' when no sign change occurs.
            If Gain * LastGain < 0 Then
                Exit For
            End If

            LastGain = Gain

        Next

        Return w

    End Function

    ''' <summary>
    ''' Calculates Wco when Phase achieves 0 based on given crossover frequency range.
    ''' </summary>
    ''' <param name="wLower">Minimum crossover frequency (rads/sec).</param>
    ''' <param name="wUpper">Maximum crossover frequency (rads/sec).</param>
    ''' <returns>Wco or crossover frequency (rads/sec).</returns>
    Private Function FindWcoAtPM0AT(ByVal wLower As Single, ByVal wUpper As Single) As Single

        Dim Phase As Single
        ' Same sweep as FindCrossoverFreqAT, on the adjusted phase. Its sign flips where the loop
        ' phase passes ±180°, and a negative phase at wLower also ends the sweep at once.
        Dim LastPhase As Single = 1
        Dim Interval As Single
        Dim w As Single

        Interval = (wUpper - wLower) * 0.1

        w = wLower - Interval

        For k = 0 To 10
            w += Interval
            Phase = CalculateWcoPhaseGainAT(w).Phase

            If Phase * LastPhase < 0 Then
                Exit For
            End If

            LastPhase = Phase

        Next

        Return w

    End Function

    ''' <summary>
    ''' Handles when Kp parameter changes, calculates again the compensator parameters and Fco, PM and GM.
    ''' </summary>
    Private Sub nudKpAT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKpAT.ValueChanged
        ' The formLoaded check skips recalculation while the control is still being initialised
        ' and values are assigned.
        If formLoaded = True Then
            CalculateKpAT()

            ' Resetting to −1 before recomputing means any result CalculateBodePhaseGainAT leaves
            ' unset shows as "---" or "N/A" instead of a stale value.
            ATCrossoverFreq = -1
            ATPhaseMargin = -1
            ATGainMargin = -1

            CalculateBodePhaseGainAT()
            If ATCrossoverFreq = -1 Then
                txtFcoAT.Text = "---"
            Else
                ' The crossover frequency is shown divided by 1000.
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

    ''' <summary>
    ''' Calculates Kp from the firmware value.
    ''' </summary>
    Private Sub CalculateKpAT()

        Dim Value As Integer
        Dim Binary As String
        Dim ValueExp, ValueMantissa As Single

        ' The control value passes through ModifyKp with the phase count before decoding; Ki skips
        ' this step.
        Value = System.Convert.ToInt32(nudKpAT.Value)

        'Modifing Kp according Phases
        Value = ModifyKp(Value, CInt(txtNumOfPhasesAT.Text))

        ' The 6-character binary splits into a 4-character field read as ValueMantissa and a
        ' 2-character field read as ValueExp.
        Binary = UtilityModule.Int2Bin(Value, 6)
        ValueMantissa = UtilityModule.Bin2Int(Binary.Substring(0, 4), False)
        ValueExp = UtilityModule.Bin2Int(Binary.Substring(4, 2), False)

        ' Example: for Binary "100101", ValueMantissa is 9 and ValueExp is 1, so KpAT = 5·2^(9−13)
        ' = 0.3125.
        KpAT = (4 + ValueExp) * (2 ^ (ValueMantissa - 13))

        lblKpAT.Text = Format(KpAT, "##0.0000")

    End Sub

    ''' <summary>
    ''' Handles when Ki parameter changes, calculates again the compensator parameters and Fco, PM and GM.
    ''' </summary>
    Private Sub nudKiAT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKiAT.ValueChanged
        If formLoaded = True Then
            ' Same sequence as nudKpAT_ValueChanged, but it decodes Ki.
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

    ''' <summary>
    ''' Calculates Ki from the firmware value.
    ''' </summary>
    Private Sub CalculateKiAT()

        Dim Value As Integer
        Dim Binary As String
        Dim ValueExp, ValueMantissa As Single

        Value = System.Convert.ToInt32(nudKiAT.Value)

        'No Phases modification
        Binary = UtilityModule.Int2Bin(Value, 6)
        ValueMantissa = UtilityModule.Bin2Int(Binary.Substring(0, 4), False)
        ValueExp = UtilityModule.Bin2Int(Binary.Substring(4, 2), False)

        ' The offset is 23, not 13. For Binary "100101", KiAT = 5·2^−14 ≈ 0.000305, which the
        ' "##0.0000" label shows as 0.0003.
        KiAT = (4 + ValueExp) * (2 ^ (ValueMantissa - 23))

        lblKiAT.Text = Format(KiAT, "##0.0000")

    End Sub

    ''' <summary>
    ''' Handles when Kd parameter changes, calculates again the compensator parameters and Fco, PM and GM.
    ''' </summary>
    Private Sub nudKdAT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKdAT.ValueChanged
        If formLoaded = True Then
            ' Same sequence as nudKpAT_ValueChanged, but it decodes Kd.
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

    ''' <summary>
    ''' Calculates Kd from the firmware value.
    ''' </summary>
    Private Sub CalculateKdAT()

        Dim Value As Integer
        Dim Binary As String
        Dim ValueExp, ValueMantissa As Single

        Value = System.Convert.ToInt32(nudKdAT.Value)

        'Modifing Kd according Phases
        Value = ModifyKd(Value, CInt(txtNumOfPhasesAT.Text))

        Binary = UtilityModule.Int2Bin(Value, 6)
        ValueMantissa = UtilityModule.Bin2Int(Binary.Substring(0, 4), False)
        ValueExp = UtilityModule.Bin2Int(Binary.Substring(4, 2), False)

        ' The offset is 10. For Binary "100101", KdAT = 5·2^−1 = 2.5.
        KdAT = (4 + ValueExp) * (2 ^ (ValueMantissa - 10))

        lblKdAT.Text = Format(KdAT, "##0.0000")

    End Sub

    ''' <summary>
    ''' Handles when Lpole1 parameter changes, calculates again the compensator parameters and Fco, PM and GM.
    ''' </summary>
    Private Sub nudKpole1AT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKpole1AT.ValueChanged
        If formLoaded = True Then
            ' Same sequence as nudKpAT_ValueChanged, but it derives LPF1AT.
            CalculateKpole1AT()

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

    ''' <summary>
    ''' Calculates the LPF1AT given the Kpole1 value from Firmware.
    ''' </summary>
    Private Sub CalculateKpole1AT()

        Dim Value As Integer
        Dim Binary As String
        Dim Mant As Single
        Dim Exp As Single

        Value = ModifyKpoles(System.Convert.ToInt32(nudKpole1AT.Value), CInt(txtNumOfPhasesAT.Text))

        Binary = UtilityModule.Int2Bin(Value, 4)
        ' The decode uses integer arithmetic on the adjusted value: the quotient by 4 is Exp and
        ' the remainder is Mant.
        Exp = Math.Floor(Value / 4)
        Mant = Value Mod 4

        Dim alpha As Single
        alpha = (4 + Mant) * (2 ^ (Exp - 9))

        ' Example: Value 20 gives Exp 5, Mant 0, alpha 0.25, and a denominator of π·√2.9375 ≈
        ' 5.384, so LPF1AT ≈ 2.229e6 Hz, shown as 2228.7. The root stays real only while 4 − 4α −
        ' α² is positive, i.e. α below about 0.83.
        LPF1AT = (alpha * CSng(4.8 * (10 ^ 7))) / (Math.PI * ((4 - (4 * alpha) - (alpha ^ 2)) ^ 0.5))

        lblLPF1AT.Text = Format(alpha, "##0.0000")
        txtKpole1AT.Text = Format(LPF1AT / 1000, "###0.0")

    End Sub

    ''' <summary>
    ''' Handles when Lpole2 parameter changes, calculates again the compensator parameters and Fco, PM and GM.
    ''' </summary>
    Private Sub nudKpole2AT_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudKpole2AT.ValueChanged
        If formLoaded = True Then
            ' Same sequence as nudKpAT_ValueChanged, but it derives LPF2AT.
            CalculateKpole2AT()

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

    ''' <summary>
    ''' Calculates the LPF2AT given the Kpole2 value from Firmware.
    ''' </summary>
    Private Sub CalculateKpole2AT()

        Dim Value As Integer
        Dim Binary As String
        Dim Mant As Single
        Dim Exp As Single

        Value = ModifyKpoles(System.Convert.ToInt32(nudKpole2AT.Value), CInt(txtNumOfPhasesAT.Text))

        Binary = UtilityModule.Int2Bin(Value, 4)
        Exp = Math.Floor(Value / 4)
        Mant = Value Mod 4

        Dim alpha As Single
        ' The offset is 8, not 9, so the same Value gives twice the alpha of Kpole1.
        alpha = (4 + Mant) * (2 ^ (Exp - 8))

        ' Example: Value 20 gives alpha 0.5 and a denominator of π·√1.75 ≈ 4.156, so LPF2AT ≈
        ' 2.887e6 Hz, shown as 2887.4.
        LPF2AT = (alpha * CSng(2.4 * (10 ^ 7))) / (Math.PI * ((4 - (4 * alpha) - (alpha ^ 2)) ^ 0.5))

        lblLPF2AT.Text = Format(alpha, "##0.0000")
        txtKpole2AT.Text = Format(LPF2AT / 1000, "###0.0")

    End Sub

    ''' <summary>
    ''' Handles when the KillSwitch button is pressed, stops the AutoTune.
    ''' </summary>
    Private Sub btnKillSwitch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKillSwitch.Click
        ' Clearing ContinueAutoTune is the handler's only effect; it halts nothing directly.
        ContinueAutoTune = False
    End Sub

    ''' <summary>
    ''' Handles when the ShowLimits button is pressed, shows data grid of limits.
    ''' </summary>
    Private Sub btnShowLimits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowLimits.Click

        Dim ShowLimitsWindow As AcadiaPIDUC_Requirements
        ' The window receives the live text boxes and labels, not copies of their text; each click
        ' opens another modeless window.
        ShowLimitsWindow = New AcadiaPIDUC_Requirements(txtFcoReqMin, txtFcoAT, txtFcoReqMax, txtFoAT, txtFoReqMin, txtZero1AT, txtZero2AT, txtFoReqMax, txtPMReqMin, txtPMAT, txtPMReqMax, _
        txtGMReqMin, txtGMAT, txtGMReqMax, txtFactorReqMin, lblKdAT, lblLPF1AT, lblLPF2AT, txtFactorReqMax)

        ShowLimitsWindow.Show()

    End Sub

    ''' <summary>
    ''' Handles when the ShowCurrentPoints button is pressed, MsgBox data of Firmware compensator values.
    ''' </summary>
    Private Sub btnShowCurrentPoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowCurrentPoints.Click
        ' Calls PointsCalculator with indices 0 to 4 and lists the five results in one message
        ' box.
        MsgBox("Iterator: 0, Points = " & PointsCalculator(0) & Environment.NewLine & "Iterator: 1, Points = " & PointsCalculator(1) & Environment.NewLine & _
               "Iterator: 2, Points = " & PointsCalculator(2) & Environment.NewLine & "Iterator: 3, Points = " & PointsCalculator(3) & Environment.NewLine & _
               "Iterator: 4, Points = " & PointsCalculator(4) & Environment.NewLine)
    End Sub

    ''' <summary>
    ''' Rounds the Min and Max values of the Requirements window according to the new LoadLine.
    ''' </summary>
    Private Sub RecalculateRequirements()
        Dim LoadLine As Single
        Dim MinSingle, MaxSingle As Single

        ' Each limit is a quadratic in the load line, rounded with Math.Round's default
        ' round-half-to-even. Example: LoadLine 1 gives Fco 36–51, PM 71–90 and GM 16–25.
        LoadLine = CSng(txtLoadlineAT.Text)

        MinSingle = 17.28 * (LoadLine ^ 2) - (65.28 * LoadLine) + 84.48
        txtFcoReqMin.Text = Math.Round(MinSingle)

        MaxSingle = 20.28 * (LoadLine ^ 2) - (86.84 * LoadLine) + 117.52
        txtFcoReqMax.Text = Math.Round(MaxSingle)

        MinSingle = -13.92 * (LoadLine ^ 2) + (59.04 * LoadLine) + 25.92
        txtPMReqMin.Text = Math.Round(MinSingle)

        MaxSingle = -15.08 * (LoadLine ^ 2) + (56.68 * LoadLine) + 48.88
        txtPMReqMax.Text = Math.Round(MaxSingle)

        MinSingle = -2.02 * (LoadLine ^ 2) + (11.81 * LoadLine) + 6.53
        txtGMReqMin.Text = Math.Round(MinSingle)

        MaxSingle = -6.81 * (LoadLine ^ 2) + (20.75 * LoadLine) + 10.712
        txtGMReqMax.Text = Math.Round(MaxSingle)

    End Sub

    ''' <summary>
    ''' Generates the Starting Kpole1, Kpole2, Kd, Ki and Kp values in an bidimensional array according to the Auto Tune process.
    ''' </summary>
    ''' <returns>Bidimensional Array 5x5</returns>
    Private Function KStartingGenerator() As Integer(,)

        Dim LoadLine As Single
        ' Only the load line varies the result; the pole settings per row are fixed.
        LoadLine = CSng(txtLoadlineAT.Text)

        ' Five rows, one per starting set, each holding Kpole1, Kpole2, Kp, Kd and Ki in columns 0
        ' to 4.
        Dim ReturnMatrix(4, 4) As Integer
        Dim temp As Integer

        temp = 0

        Do Until temp = 5

            Dim Kpole1 As Integer = 0
            Dim Kpole2 As Integer = 0
            Dim Kd As Integer = 0
            Dim Ki As Integer = 0
            Dim Kp As Integer = 0

            Dim KpMaxStart As Integer
            ' Both Kp bounds come from linear fits in the load line, clipped at zero. Example:
            ' LoadLine 1 gives KpMaxStart 47 and KpMinStart 42.
            KpMaxStart = CInt(-6.5938 * LoadLine + 53.865)
            If KpMaxStart < 0 Then
                KpMaxStart = 0
            End If

            Dim KpMinStart As Integer
            KpMinStart = CInt(-7.5 * LoadLine + 49.5)
            If KpMinStart < 0 Then
                KpMinStart = 0
            End If

            Dim KpHalfMaxMin As Integer
            ' CInt rounds halves to even, so 44.5 becomes 44. With those bounds, the rows get Kp
            ' 42, 43, 44, 46 and 47, since 45.5 rounds to 46.
            KpHalfMaxMin = CInt((KpMaxStart + KpMinStart) / 2)

            Select Case temp

                Case 0
                    Kpole1 = 28
                    Kpole2 = 27
                    Kp = KpMinStart

                Case 1
                    Kpole1 = 30
                    Kpole2 = 24
                    Kp = CInt((KpMinStart + KpHalfMaxMin) / 2)

                Case 2
                    Kpole1 = 32
                    Kpole2 = 30
                    Kp = KpHalfMaxMin

                Case 3
                    Kpole1 = 34
                    Kpole2 = 33
                    Kp = CInt((KpHalfMaxMin + KpMaxStart) / 2)

                Case 4
                    Kpole1 = 36
                    Kpole2 = 36
                    Kp = KpMaxStart

            End Select

            ' Kd and Ki are the same in every row. LoadLine 1 gives Kd = CInt(9.17) = 9 and Ki =
            ' CInt(5.01) = 5.
            Kd = CInt((3.71 * LoadLine) + 5.46)
            Ki = CInt((2.85 * LoadLine) + 2.16)

            ReturnMatrix(temp, 0) = Kpole1
            ReturnMatrix(temp, 1) = Kpole2
            ReturnMatrix(temp, 2) = Kp
            ReturnMatrix(temp, 3) = Kd
            ReturnMatrix(temp, 4) = Ki

            temp += 1
        Loop

        Return ReturnMatrix

    End Function

End Class
