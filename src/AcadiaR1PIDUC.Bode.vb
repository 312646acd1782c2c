' Computes the loop's Bode response and output impedance from 1 kHz to 1 MHz, and draws the plot
' grid. CalculateBodePhaseGain sweeps 271 angular frequencies. At each one it calls CalculateZout,
' which fills ZoutOL and ZoutGain and their running maxima, and CalculateWcoPhaseGain, whose gain
' and phase fill bodeGain and bodePhase. When the sign changes between neighbouring samples,
' FindCrossoverFreq or FindWcoAtPM0 refines the frequency to give the crossover frequency, phase
' margin and gain margin. Both model methods read the same form controls and class fields, so
' those must hold valid values before a sweep. The Paint handler clears the picture box and draws
' the grid, then the curves over it.
Imports System.Math
Imports System.Numerics

Partial Public Class AcadiaR1PIDUC
    Inherits System.Windows.Forms.UserControl

#Region " Filter and Compensator variables "

#Region " Compensator Variables "

#End Region

#Region " AVP Variables "

#End Region

#Region " Bode Plot Variables "

#End Region

#Region " Output Impedance Variables "

#End Region

#End Region

#Region " Bode Plot Functions "

    ''' <summary>
    ''' Calculates the Phase and Gain across varying frequency, and it also finds:
    ''' 1) Crossover Frequency
    ''' 2) Phase Margin
    ''' 3) Gain Margin
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CalculateBodePhaseGain()

        ' Fills bodePhase, bodeGain, ZoutOL and ZoutGain at indices 0 to 270, so each of those
        ' arrays must hold at least 271 entries. Only the first gain sign change and the first
        ' phase sign change in the sweep set the margins.
        Dim Wco_Phase_Gain As stBode
        Dim i, j, s As Integer
        Dim Omega(270) As Double
        ' Sign trackers for the previous sample. The i > 0 tests below keep these starting values
        ' from ever triggering a crossing at the first point.
        Dim gainAtLastFreq As Single = 1
        Dim phaseAtLastFreq As Single = 1
        Dim isCrossoverFreqSet As Boolean = False

        ' Create frequency vector to store all the freq points the gain/phase will be calculated for
        s = 0
        ' Each decade gets 90 linearly spaced points, 100·10^j Hz apart, stored in rad/s. For
        ' example, index 95 is j = 1, i = 5, so 10000 + 1000·5 = 15000 Hz, times 2π.
        For j = 0 To 2
            Omega(s) = 1000 * Pow(10, j) * 2 * PI
            s += 1
            For i = 1 To 89
                Omega(s) = (1000 * Pow(10, j) + 100 * Pow(10, j) * i) * 2 * PI
                s += 1
            Next
        Next
        ' The loops stop at 99 kHz + 9 kHz·10 = 990 kHz, so the 1 MHz end point is added
        ' separately as index 270.
        Omega(270) = 1000000 * 2 * PI

        ' Calculate gain and phase
        bodeCrossoverFreq = 0
        ' CalculateZout only ever raises these maxima, so they must be zeroed before every sweep.
        ZoutMax = 0
        ZoutOLMax = 0
        ' CalculateZout writes its results by index, so it must receive the same i that bodeGain
        ' and bodePhase use.
        For i = 0 To 270
            ' Calculate Zout signal gain
            CalculateZout(i, Omega(i))

            ' Calculate Wco Gain Phase
            Wco_Phase_Gain = CalculateWcoPhaseGain(Omega(i))
            bodePhase(i) = Wco_Phase_Gain.Phase
            bodeGain(i) = Wco_Phase_Gain.Gain

            ' A negative product means the dB gain changed sign between samples i-1 and i. The
            ' bodeCrossoverFreq = 0 test then keeps later crossings from overwriting the first
            ' one.
            Dim crossoverFreq As Single
            ' Capture Crossover Frequency - use this point to find Phase Margin
            If bodeGain(i) * gainAtLastFreq < 0 And i > 0 And bodeCrossoverFreq = 0 Then
                ' Capture Fco (crossover frequency)
                crossoverFreq = FindCrossoverFreq(Omega(i - 1), Omega(i))
                ' FindCrossoverFreq returns rad/s, and dividing by 2π stores the crossover in Hz.
                ' Phase margin is read directly as the phase there, because CalculateWcoPhaseGain
                ' already shifts the phase by 180°.
                bodeCrossoverFreq = crossoverFreq / (2 * PI)
                ' Capture phase at crossover (this is PM)
                bodePhaseMargin = CalculateWcoPhaseGain(crossoverFreq).Phase
            End If
            gainAtLastFreq = bodeGain(i)

            ' Capture freq where phase crosses 0. This is used to find GM
            If bodePhase(i) * phaseAtLastFreq < 0 And Not isCrossoverFreqSet And i > 0 Then
                ' The first sign change of the shifted phase marks the frequency used for gain
                ' margin. The flag stops later phase crossings from replacing it.
                Dim WCO_at_PM0 As Single
                WCO_at_PM0 = FindWcoAtPM0(Omega(i - 1), Omega(i))
                ' Gain margin is the negated dB gain at that frequency. For example, −12 dB of
                ' gain gives a margin of 12.
                bodeGainMargin = -CalculateWcoPhaseGain(WCO_at_PM0).Gain
                isCrossoverFreqSet = True
            End If
            phaseAtLastFreq = bodePhase(i)

        Next i

    End Sub

    ''' <summary>
    ''' This function steps back from the unknown crossover frequency in order to get better resolution on the frequency value.
    ''' </summary>
    ''' <param name="wLower"></param>
    ''' <param name="wUpper"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function FindCrossoverFreq(ByVal wLower As Single, ByVal wUpper As Single) As Single

        ' Searches [wLower, wUpper] in 11 evenly spaced steps of a tenth of the interval. It
        ' returns the first step whose gain differs in sign from the previous step's gain.
        Dim i As Integer
        Dim w As Single
        Dim w_increment As Single = (wUpper - wLower) * 0.1
        Dim Gain As Single
        Dim GainAtLastOmega As Single = 1

        ' Dec gain by 1 step and try again
        w = wLower - w_increment

        ' w runs from wLower (i = 0) to wUpper (i = 10). GainAtLastOmega starts at 1, so a
        ' negative gain at wLower stops the search there.
        For i = 0 To 10
            w = w + w_increment
            Gain = (CalculateWcoPhaseGain(w)).Gain
            If Gain * GainAtLastOmega < 0 Then
                Exit For
            Else
                GainAtLastOmega = Gain
            End If
        Next

        ' If no sign change is found, the loop ends with w = wUpper, so the upper bound is
        ' returned.
        Return w

    End Function

    ''' <summary>
    ''' This function steps back from the unknown crossover frequency in order to get better resolution on the frequency value.
    ''' </summary>
    ''' <param name="wLower"></param>
    ''' <param name="wUpper"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function FindWcoAtPM0(ByVal wLower As Single, ByVal wUpper As Single) As Single

        ' Works the same way as FindCrossoverFreq but tests the phase: it returns the first of 11
        ' steps across the interval where the phase sign flips, or wUpper if none does.
        Dim i As Integer
        Dim w As Single
        Dim w_increment As Single = (wUpper - wLower) * 0.1
        Dim Phase As Single
        Dim PhaseAtLastOmega As Single = 1

        ' Dec gain by 1 step and try again
        w = wLower - w_increment

        For i = 0 To 10
            w = w + w_increment
            Phase = (CalculateWcoPhaseGain(w)).Phase
            If Phase * PhaseAtLastOmega < 0 Then
                Exit For
            Else
                PhaseAtLastOmega = Phase
            End If
        Next

        Return w

    End Function

#End Region

#Region " Calculate Wco Gain and Phase "

    ''' <summary>
    ''' This function calculates the Phase and Gain for Wco, which is the control to VOUT transfer characteristic.
    ''' </summary>
    ''' <param name="w"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CalculateWcoPhaseGain(ByVal w As Single) As stBode

        ' Local Variables
        Dim phase, gain As Single
        ' Builds the complex loop transfer function at angular frequency w (rad/s) from the UI
        ' values, then converts it to degrees and dB. The inductor value is scaled from nH to H
        ' and the DCR from mΩ to Ω.
        Dim Lo, Ro As Single

        ' Load Values from power stage UI
        Lo = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudInductor * 1E-9
        Ro = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber).nudDCR * 1E-3

        Dim num_phases As Single = numberOfPhases

        ' Bank 1 Capacitance
        Dim Co1 As Single
        Dim ESL1, RcoESR1 As Single
        ' Parts in a bank sit in parallel, so capacitance multiplies by the quantity while ESL (pH
        ' to H) and ESR (mΩ to Ω) divide by it. For example, 4 × 22 µF at 3 mΩ gives 88 µF and
        ' 0.75 mΩ.
        Dim CoQnty1 As Single = nudBank1Quantity.Value
        If CoQnty1 = 0 Then
            ' A zero quantity avoids the divide by zero. Its impedance is later replaced by 1e8 Ω,
            ' so an empty bank acts as an open branch.
            Co1 = 1 * 10 ^ -10
            ESL1 = 0
            RcoESR1 = 0
        Else
            Co1 = CDbl(nudBank1Cap.Value) * 10 ^ -6 * CoQnty1
            ESL1 = CDbl(nudBank1ESL.Value) * 10 ^ -12 / CoQnty1
            RcoESR1 = CDbl(nudBank1ESR.Value) * 1.0E-3 / CoQnty1
        End If

        ' Bank 2 Capacitance
        Dim Co2, ESL2, RcoESR2 As Single
        Dim CoQnty2 As Single = nudBank2Quantity.Value
        If CoQnty2 = 0 Then
            Co2 = 1 * 10 ^ -10
            ESL2 = 0
            RcoESR2 = 0
        Else
            Co2 = CDbl(nudBank2Cap.Value) * 10 ^ -6 * CoQnty2
            ESL2 = CDbl(nudBank2ESL.Value) * 10 ^ -12 / CoQnty2
            RcoESR2 = CDbl(nudBank2ESR.Value) * 1.0E-3 / CoQnty2
        End If

        ' Bank 3 Capacitance
        Dim Co3, ESL3, RcoESR3 As Single
        Dim CoQnty3 As Single = nudBank3Quantity.Value
        If CoQnty3 = 0 Then
            Co3 = 1 * 10 ^ -10
            ESL3 = 0
            RcoESR3 = 0
        Else
            Co3 = CDbl(nudBank3Cap.Value) * 10 ^ -6 * CoQnty3
            ESL3 = CDbl(nudBank3ESL.Value) * 10 ^ -12 / CoQnty3
            RcoESR3 = CDbl(nudBank3ESR.Value) * 1.0E-3 / CoQnty3
        End If

        ' Bank 4 Capacitance
        Dim Co4, ESL4, RcoESR4 As Single
        Dim CoQnty4 As Single = nudBank4Quantity.Value
        If CoQnty4 = 0 Then
            Co4 = 1 * 10 ^ -10
            ESL4 = 0
            RcoESR4 = 0
        Else
            Co4 = CDbl(nudBank4Cap.Value) * 10 ^ -6 * CoQnty4
            ESL4 = CDbl(nudBank4ESL.Value) * 10 ^ -12 / CoQnty4
            RcoESR4 = CDbl(nudBank4ESR.Value) * 1.0E-3 / CoQnty4
        End If

        ' PCB Trace
        Dim Rpcb As Single = CDbl(nudRpcb.Value) * 1.0E-3
        Dim Lpcb As Single = CDbl(nudLpcb.Value) * 1.0E-12

        ' Vin & Vout
        Dim Vin As Single = nudVin.Value
        Dim Vout As Single = nudVout.Value

        ' Duty Cycle and input voltage
        Dim D As Single = Vout / Vin

        ' MOSFET
        Dim RdsHs As Single = CDbl(hsMosfet(cboHsMosfet.SelectedIndex).Rds) * 1.0E-3
        ' The combined switch resistance is the duty-weighted average of the high- and low-side
        ' Rds divided by the phase count. For example, 5 mΩ and 2 mΩ at D = 0.1 with 2 phases give
        ' (0.5 + 1.8) / 2 = 1.15 mΩ.
        Dim RdsLs As Single = CDbl(lsMosfet(cboLsMosfet.SelectedIndex).Rds) * 1.0E-3

        ' Rds of Mosfet
        Dim Rds As Single = (RdsHs * D + (RdsLs) * (1 - D)) / num_phases

        ' Lo and Ro
        Dim Ls As Single = Lo / num_phases
        Dim Rs As Single = Ro / num_phases

        ' These keep the per-phase Lo and Ro, unlike Ls and Rs, which are divided by the phase
        ' count.
        Dim LVirDef As Single = Lo
        Dim RVirDef As Single = Ro

        ' Constant variables
        Dim Integrator_Gbw As Double = 24000000.0#
        ' The same bandwidth sets the integrator scaling in Ash_Comp and the op-amp delay term in
        ' Td.
        Dim Loop_OpAmp_Gbw As Double = Integrator_Gbw
        Dim ZeroEstimator1Gbw As Double = 96000000.0#
        Dim Wco_HS_Fltr_Fc As Double = 10000000.0#
        Dim Wsw_Fltr_Fc_HS As Double = 2 * PI * Wco_HS_Fltr_Fc
        Dim LstarFiltResFreq As Double = 2 * PI * loadlineBW * 1000

        ' AVP parameters
        Dim ro_Droop As Double
        If loadlineEn Then
            ' loadline is in mΩ. With load-line disabled, ro_Droop = 0 makes dVn zero, so the
            ' droop term drops out of the loop below.
            ro_Droop = loadline * 0.001
        Else
            ro_Droop = 0
        End If
        Dim LstarFiltGsr As Double = 100 * 1.0E-9
        Dim LstarFiltC As Double = Ls / (Rs * LstarFiltGsr)
        Dim wESR As Double = 1 / (LVirDef / RVirDef)
        ' LstarFiltC·LstarFiltGsr reduces to Ls/Rs, so this rate equals Rs/Ls = Ro/Lo, the same
        ' value as wESR.
        Dim Wesr_PhBoost As Double = 1 / (LstarFiltC * LstarFiltGsr)

        Dim ModulatorGain As Double = 2
        Dim DigitalGain As Double = 512
        Dim Td_ZeroEst As Double = 10 / ZeroEstimator1Gbw
        Dim Td_Fixed As Double = 30 * 1.0E-9
        Dim Wpcb_c As Double = 1 / (2 * Loop_OpAmp_Gbw)
        ' Total loop delay. 10/96e6 ≈ 104.2 ns plus 30 ns plus 1/(2·24e6) ≈ 20.8 ns gives about
        ' 155 ns.
        Dim Td As Double = Td_ZeroEst + Td_Fixed + Wpcb_c
        Dim Wco_LS_Fltr_Fc As Double = 10000000.0#
        Dim Wsw_Fltr_Fc_LS As Double = 2 * PI * Wco_LS_Fltr_Fc
        ' lpf1 and lpf2 are taken as Hz and converted to rad/s for the two first-order low-pass
        ' poles below.
        Dim Wsw_Fltr_Fc_Lpf1 As Double = 2 * PI * lpf1
        Dim Wsw_Fltr_Fc_Lpf2 As Double = 2 * PI * lpf2

        Dim LstarFiltY, LstarFiltCsr, LstarFiltLsr, RcoEsrY, LstarFiltRsr As Complex
        Dim Wsw_Fltr_Fc_HS_Tf, Wsw_Fltr_Fc_LS_Tf As Complex
        Dim ZcoEsr, Rsns, dVn, Vlsns, Error_Amp, PI_Controller As Complex
        Dim Zt As Complex
        Dim Wsw_Fltr_Fc_Lpf1_Vn_Tf As Complex
        Dim Vc_N_Tf, Vco_Vo As Complex
        ' Laplace variable s = jω, evaluated on the imaginary axis.
        Dim s As Complex = New Complex(0.0, w)

        ' Phase/Gain solve
        Dim Ash_Hs_Boosted_FF_tmp As Complex = New Complex(1.0# / Integrator_Gbw, 0.0)
        Dim Ash_HS_Boosted_FF As Complex = New Complex(0.0, 0.0)
        ' Dividing 1/Integrator_Gbw by ki makes the 1/(s·Ash_HS_Boosted_FF) term below equal
        ' ki·Integrator_Gbw/s.
        Ash_HS_Boosted_FF = Ash_Hs_Boosted_FF_tmp / ki

        Dim Ash_LS_Boosted_FF As Complex = New Complex(0.0, 0.0)
        Ash_LS_Boosted_FF = Ash_Hs_Boosted_FF_tmp * Kd

        Dim inv_ash_hs_boosted_ff_over_s As Complex = New Complex(0.0, 0.0)
        inv_ash_hs_boosted_ff_over_s = 1.0 / (s * Ash_HS_Boosted_FF)

        Dim ash_ls_boosted_ff_times_s As Complex = New Complex(0.0, 0.0)
        ash_ls_boosted_ff_times_s = s * Ash_LS_Boosted_FF

        Dim Ash_Comp As Complex = New Complex(0.0, 0.0)
        ' The result is a PID form, Kp + ki·Gbw/s + Kd·s/Gbw, with Gbw = Integrator_Gbw.
        Ash_Comp = Kp + inv_ash_hs_boosted_ff_over_s + ash_ls_boosted_ff_times_s

        Dim d_aux1 As Complex
        ' Single pole 1/(1 + s/ωp). At ω = ωp its magnitude is 1/√2 and its phase −45°.
        d_aux1 = New Complex(1.0, 0.0) / (1 + (s / Wsw_Fltr_Fc_Lpf1))

        Dim d_aux2 As New Complex(0.0, 0.0)
        d_aux2 = New Complex(1.0, 0.0) / (1 + (s / Wsw_Fltr_Fc_Lpf2))

        ' Zout and Zcl
        LstarFiltY = New Complex(Rds + Rs, w * Ls)

        ' Zout and Zcl
        If CoQnty1 = 0 Then
            ' An empty bank is treated as a 1e8 Ω resistor, which contributes almost nothing in
            ' parallel. Otherwise each branch is ESR + sESL + 1/(sC).
            LstarFiltCsr = New Complex(100000000.0, 0.0)
        Else
            LstarFiltCsr = RcoESR1 + s * ESL1 + 1 / (s * Co1)
        End If
        If CoQnty2 = 0 Then
            LstarFiltLsr = New Complex(100000000.0, 0.0)
        Else
            LstarFiltLsr = RcoESR2 + s * ESL2 + 1 / (s * Co2)
        End If

        If CoQnty3 = 0 Then
            LstarFiltRsr = New Complex(100000000.0, 0.0)
        Else
            LstarFiltRsr = RcoESR3 + s * ESL3 + 1 / (s * Co3)
        End If

        If CoQnty4 = 0 Then
            RcoEsrY = New Complex(100000000.0, 0.0)
        Else
            RcoEsrY = RcoESR4 + s * ESL4 + 1 / (s * Co4)
        End If

        ' Banks 1 and 2 combine in parallel at one node, and banks 3 and 4 in parallel at a second
        ' node beyond Zt.
        ZcoEsr = LstarFiltCsr * LstarFiltLsr / (LstarFiltCsr + LstarFiltLsr)
        Rsns = LstarFiltRsr * RcoEsrY / (LstarFiltRsr + RcoEsrY)

        ' Zt
        Zt = New Complex(Rpcb, w * Lpcb)
        ' Voltage divider from the source through LstarFiltY to the far node. The source sees Zco
        ' ∥ (Zt + Rsns), and Rsns/(Zt + Rsns) takes that down to the node, which gives Zco·Rsns /
        ' (Y(Zco + Zt + Rsns) + Zco(Zt + Rsns)).
        Error_Amp = ZcoEsr * Rsns / ((Zt + Rsns) * (LstarFiltY + ZcoEsr) + LstarFiltY * ZcoEsr)
        ' Equals 1 / (Y + Zco ∥ (Zt + Rsns)), the current through LstarFiltY per volt of source.
        PI_Controller = (ZcoEsr + Zt + Rsns) / (LstarFiltY * (ZcoEsr + Zt + Rsns) + ZcoEsr * (Zt + Rsns))

        ' Vn
        dVn = ro_Droop * ((1 + s / wESR) / (1 + s / Wesr_PhBoost)) * (LstarFiltResFreq / (LstarFiltResFreq + s))

        ' Lo over N
        Vlsns = New Complex(Cos(w * Td), -Sin(w * Td))
        ' Fixed first-order poles at 10 MHz, each (ωc)/(ωc + s).
        Wsw_Fltr_Fc_HS_Tf = Wsw_Fltr_Fc_HS / (Wsw_Fltr_Fc_HS + s)
        Wsw_Fltr_Fc_LS_Tf = Wsw_Fltr_Fc_LS / (Wsw_Fltr_Fc_LS + s)
        ' A real constant with Fsw in kHz. For example, 600 kHz gives 600000 / 96e6 = 0.00625.
        Wsw_Fltr_Fc_Lpf1_Vn_Tf = New Complex(Fsw * 1000 / ZeroEstimator1Gbw, 0.0#)

        ' Vc*N/Lo
        Vc_N_Tf = (ModulatorGain * DigitalGain) * Vlsns * Wsw_Fltr_Fc_LS_Tf * Wsw_Fltr_Fc_HS_Tf * d_aux1 * d_aux2 * Ash_Comp

        ' Loop transfer function
        Vco_Vo = Vc_N_Tf * Wsw_Fltr_Fc_Lpf1_Vn_Tf * Vin * Error_Amp / (1 + Vc_N_Tf * Wsw_Fltr_Fc_Lpf1_Vn_Tf * Vin * PI_Controller * dVn)

        ' Convert phase
        phase = (180 / PI) * Atan2(Vco_Vo.Imaginary, Vco_Vo.Real)
        ' Atan2 yields (−180°, 180°], so the first test always holds for values up to 0. The shift
        ' maps −170° to 10° and 170° to −10°, which puts 0° where the raw phase crosses ±180°.
        If phase <= 0 And phase >= -360 Then
            phase += 180
        Else
            phase -= 180
        End If

        ' Convert gain
        gain = 20 * Log10(Complex.Abs(Vco_Vo))

        ' Return the Gain/Phase
        CalculateWcoPhaseGain.Phase = phase
        ' The result goes back through the function name into the stBode fields.
        CalculateWcoPhaseGain.Gain = gain

    End Function

    ''' <summary>
    ''' Uses the same network as CalculateWcoPhaseGain to compute the open-loop and closed-loop
    ''' output impedance magnitudes at w, and stores them at the given sweep index. It also raises
    ''' ZoutOLMax and ZoutMax when a new value exceeds them.
    ''' </summary>
    Private Sub CalculateZout(ByVal index As Integer, ByVal w As Single)

        ' Local Variables
        Dim Lo, Ro As Single

        ' Load Values from power stage UI
        If _loopNumber = 0 Then
            ' Loop 0 reads loop entry 0, and any other _loopNumber reads entry 1.
            Lo = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudInductor * 1E-9
            Ro = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudDCR * 1E-3
        Else
            Lo = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudInductor * 1E-9
            Ro = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudDCR * 1E-3
        End If

        ' From here through Vc_N_Tf the steps repeat CalculateWcoPhaseGain, so any model change
        ' must be made in both methods to keep the curves consistent.
        Dim num_phases As Single = numberOfPhases

        ' Bank 1 Capacitance
        Dim Co1 As Single
        Dim ESL1, RcoESR1 As Single
        Dim CoQnty1 As Single = nudBank1Quantity.Value
        If CoQnty1 = 0 Then
            Co1 = 1 * 10 ^ -10
            ESL1 = 0
            RcoESR1 = 0
        Else
            Co1 = CDbl(nudBank1Cap.Value) * 10 ^ -6 * CoQnty1
            ESL1 = CDbl(nudBank1ESL.Value) * 10 ^ -12 / CoQnty1
            RcoESR1 = CDbl(nudBank1ESR.Value) * 1.0E-3 / CoQnty1
        End If

        ' Bank 2 Capacitance
        Dim Co2, ESL2, RcoESR2 As Single
        Dim CoQnty2 As Single = nudBank2Quantity.Value
        If CoQnty2 = 0 Then
            Co2 = 1 * 10 ^ -10
            ESL2 = 0
            RcoESR2 = 0
        Else
            Co2 = CDbl(nudBank2Cap.Value) * 10 ^ -6 * CoQnty2
            ESL2 = CDbl(nudBank2ESL.Value) * 10 ^ -12 / CoQnty2
            RcoESR2 = CDbl(nudBank2ESR.Value) * 1.0E-3 / CoQnty2
        End If

        ' Bank 3 Capacitance
        Dim Co3, ESL3, RcoESR3 As Single
        Dim CoQnty3 As Single = nudBank3Quantity.Value
        If CoQnty3 = 0 Then
            Co3 = 1 * 10 ^ -10
            ESL3 = 0
            RcoESR3 = 0
        Else
            Co3 = CDbl(nudBank3Cap.Value) * 10 ^ -6 * CoQnty3
            ESL3 = CDbl(nudBank3ESL.Value) * 10 ^ -12 / CoQnty3
            RcoESR3 = CDbl(nudBank3ESR.Value) * 1.0E-3 / CoQnty3
        End If

        ' Bank 4 Capacitance
        Dim Co4, ESL4, RcoESR4 As Single
        Dim CoQnty4 As Single = nudBank4Quantity.Value
        If CoQnty4 = 0 Then
            Co4 = 1 * 10 ^ -10
            ESL4 = 0
            RcoESR4 = 0
        Else
            Co4 = CDbl(nudBank4Cap.Value) * 10 ^ -6 * CoQnty4
            ESL4 = CDbl(nudBank4ESL.Value) * 10 ^ -12 / CoQnty4
            RcoESR4 = CDbl(nudBank4ESR.Value) * 1.0E-3 / CoQnty4
        End If

        ' PCB Trace
        Dim Rpcb As Single = CDbl(nudRpcb.Value) * 1.0E-3
        Dim Lpcb As Single = CDbl(nudLpcb.Value) * 1.0E-12

        ' Vin & Vout
        Dim Vin As Single = nudVin.Value
        Dim Vout As Single = nudVout.Value

        ' Duty Cycle and input voltage
        Dim D As Single = Vout / Vin

        ' MOSFET
        Dim RdsHs As Single = CDbl(hsMosfet(cboHsMosfet.SelectedIndex).Rds) * 1.0E-3
        Dim RdsLs As Single = CDbl(lsMosfet(cboLsMosfet.SelectedIndex).Rds) * 1.0E-3

        ' Rds of Mosfet
        Dim Rds As Single = (RdsHs * D + (RdsLs) * (1 - D)) / num_phases

        ' Lo and Ro
        Dim Ls As Single = Lo / num_phases
        Dim Rs As Single = Ro / num_phases

        Dim LVirDef As Single = Lo
        Dim RVirDef As Single = Ro

        ' Constant variables
        Dim Integrator_Gbw As Double = 24000000.0#
        Dim Loop_OpAmp_Gbw As Double = Integrator_Gbw
        Dim ZeroEstimator1Gbw As Double = 96000000.0#
        Dim Wco_HS_Fltr_Fc As Double = 10000000.0#
        Dim Wsw_Fltr_Fc_HS As Double = 2 * PI * Wco_HS_Fltr_Fc
        Dim LstarFiltResFreq As Double = 2 * PI * loadlineBW * 1000

        ' AVP parameters
        Dim ro_Droop As Double
        If loadlineEn Then
            ro_Droop = loadline * 0.001
        Else
            ro_Droop = 0
        End If
        Dim LstarFiltGsr As Double = 100 * 1.0E-9
        Dim LstarFiltC As Double = Ls / (Rs * LstarFiltGsr)
        Dim wESR As Double = 1 / (LVirDef / RVirDef)
        Dim Wesr_PhBoost As Double = 1 / (LstarFiltC * LstarFiltGsr)

        Dim ModulatorGain As Double = 2
        Dim DigitalGain As Double = 512
        Dim Td_ZeroEst As Double = 10 / ZeroEstimator1Gbw
        Dim Td_Fixed As Double = 30 * 1.0E-9
        Dim Wpcb_c As Double = 1 / (2 * Loop_OpAmp_Gbw)
        Dim Td As Double = Td_ZeroEst + Td_Fixed + Wpcb_c
        Dim Wco_LS_Fltr_Fc As Double = 10000000.0#
        Dim Wsw_Fltr_Fc_LS As Double = 2 * PI * Wco_LS_Fltr_Fc
        Dim Wsw_Fltr_Fc_Lpf1 As Double = 2 * PI * lpf1
        Dim Wsw_Fltr_Fc_Lpf2 As Double = 2 * PI * lpf2

        Dim LstarFiltY, LstarFiltCsr, LstarFiltLsr, RcoEsrY, LstarFiltRsr As Complex
        Dim Wsw_Fltr_Fc_HS_Tf, Wsw_Fltr_Fc_LS_Tf As Complex
        Dim ZcoEsr, Rsns, Msns, msns_zcoesr, dVn, Vlsns, Error_Amp, PI_Controller As Complex
        Dim Zt As Complex
        Dim Wsw_Fltr_Fc_Lpf1_Vn_Tf As Complex
        Dim Vc_N_Tf, Vco_Vo As Complex
        Dim s As Complex = New Complex(0.0, w)

        ' Phase/Gain solve
        Dim Ash_Hs_Boosted_FF_tmp As Complex = New Complex(1.0# / Integrator_Gbw, 0.0)
        Dim Ash_HS_Boosted_FF As Complex = New Complex(0.0, 0.0)
        Ash_HS_Boosted_FF = Ash_Hs_Boosted_FF_tmp / ki

        Dim Ash_LS_Boosted_FF As Complex = New Complex(0.0, 0.0)
        Ash_LS_Boosted_FF = Ash_Hs_Boosted_FF_tmp * Kd

        Dim inv_ash_hs_boosted_ff_over_s As Complex = New Complex(0.0, 0.0)
        inv_ash_hs_boosted_ff_over_s = 1.0 / (s * Ash_HS_Boosted_FF)

        Dim ash_ls_boosted_ff_times_s As Complex = New Complex(0.0, 0.0)
        ash_ls_boosted_ff_times_s = s * Ash_LS_Boosted_FF

        Dim Ash_Comp As Complex = New Complex(0.0, 0.0)
        Ash_Comp = Kp + inv_ash_hs_boosted_ff_over_s + ash_ls_boosted_ff_times_s

        Dim d_aux1 As Complex
        d_aux1 = New Complex(1.0, 0.0) / (1 + (s / Wsw_Fltr_Fc_Lpf1))

        Dim d_aux2 As New Complex(0.0, 0.0)
        d_aux2 = New Complex(1.0, 0.0) / (1 + (s / Wsw_Fltr_Fc_Lpf2))

        ' Zout and Zcl
        LstarFiltY = New Complex(Rds + Rs, w * Ls)

        ' Zout and Zcl
        If CoQnty1 = 0 Then
            LstarFiltCsr = New Complex(100000000.0, 0.0)
        Else
            LstarFiltCsr = RcoESR1 + s * ESL1 + 1 / (s * Co1)
        End If
        If CoQnty2 = 0 Then
            LstarFiltLsr = New Complex(100000000.0, 0.0)
        Else
            LstarFiltLsr = RcoESR2 + s * ESL2 + 1 / (s * Co2)
        End If

        If CoQnty3 = 0 Then
            LstarFiltRsr = New Complex(100000000.0, 0.0)
        Else
            LstarFiltRsr = RcoESR3 + s * ESL3 + 1 / (s * Co3)
        End If

        If CoQnty4 = 0 Then
            RcoEsrY = New Complex(100000000.0, 0.0)
        Else
            RcoEsrY = RcoESR4 + s * ESL4 + 1 / (s * Co4)
        End If

        ZcoEsr = LstarFiltCsr * LstarFiltLsr / (LstarFiltCsr + LstarFiltLsr)
        Rsns = LstarFiltRsr * RcoEsrY / (LstarFiltRsr + RcoEsrY)

        ' Zt
        Zt = New Complex(Rpcb, w * Lpcb)
        Error_Amp = ZcoEsr * Rsns / ((Zt + Rsns) * (LstarFiltY + ZcoEsr) + LstarFiltY * ZcoEsr)
        PI_Controller = (ZcoEsr + Zt + Rsns) / (LstarFiltY * (ZcoEsr + Zt + Rsns) + ZcoEsr * (Zt + Rsns))

        ' Vn
        dVn = ro_Droop * ((1 + s / wESR) / (1 + s / Wesr_PhBoost)) * (LstarFiltResFreq / (LstarFiltResFreq + s))

        ' Msns
        msns_zcoesr = Rsns * (Zt * (LstarFiltY + ZcoEsr) + LstarFiltY * ZcoEsr) / ((Rsns + Zt) * (LstarFiltY + ZcoEsr) + LstarFiltY * ZcoEsr)
        ' msns_zcoesr works out to Rsns ∥ (Zt + Y ∥ Zco), the open-loop impedance seen at the far
        ' bank node. Msns scales it for the closed-loop numerator below.
        Msns = (1 - msns_zcoesr / Rsns) * ZcoEsr / (ZcoEsr + LstarFiltY)

        ' Lo over N
        Vlsns = New Complex(Cos(w * Td), -Sin(w * Td))
        Wsw_Fltr_Fc_HS_Tf = Wsw_Fltr_Fc_HS / (Wsw_Fltr_Fc_HS + s)
        Wsw_Fltr_Fc_LS_Tf = Wsw_Fltr_Fc_LS / (Wsw_Fltr_Fc_LS + s)
        Wsw_Fltr_Fc_Lpf1_Vn_Tf = New Complex(Fsw * 1000 / ZeroEstimator1Gbw, 0.0#)

        ' Vc*N/Lo
        Vc_N_Tf = (ModulatorGain * DigitalGain) * Vlsns * Wsw_Fltr_Fc_LS_Tf * Wsw_Fltr_Fc_HS_Tf * d_aux1 * d_aux2 * Ash_Comp

        ' Open-loop magnitude in ohms, not dB.
        ZoutOL(index) = Complex.Abs(msns_zcoesr)
        If ZoutOL(index) > ZoutOLMax Then ZoutOLMax = ZoutOL(index)

        ' Numerator of the closed-loop output impedance. With dVn = 0 both droop terms vanish,
        ' leaving msns_zcoesr alone.
        Dim Zout_NonLinear As Complex = msns_zcoesr + Msns * Error_Amp * Wsw_Fltr_Fc_Lpf1_Vn_Tf * Vc_N_Tf * dVn * Vin + PI_Controller * Wsw_Fltr_Fc_Lpf1_Vn_Tf * Vc_N_Tf * dVn * Vin * msns_zcoesr
        ' The denominator is 1 plus the loop gain. With droop off, Zout = Zol / (1 + EA·K·Vc·Vin),
        ' so a larger loop gain lowers the impedance.
        Dim Zout_Linear_Denom As Complex = Error_Amp * Wsw_Fltr_Fc_Lpf1_Vn_Tf * Vc_N_Tf * Vin + PI_Controller * Wsw_Fltr_Fc_Lpf1_Vn_Tf * Vc_N_Tf * dVn * Vin + 1

        ' Bode Diagram
        Vco_Vo = Zout_NonLinear / Zout_Linear_Denom
        ' Closed-loop magnitude in ohms. ZoutMax keeps the sweep's peak.
        ZoutGain(index) = Complex.Abs(Vco_Vo)
        If ZoutGain(index) > ZoutMax Then ZoutMax = ZoutGain(index)

    End Sub

#End Region

    ''' <summary>
    ''' The grid must be drawn first, because DrawGridLines clears the surface to white and would
    ''' wipe any curves drawn earlier.
    ''' </summary>
    Private Sub picBodePlot_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picBodePlot.Paint

        MyBase.OnPaint(e)

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' Draw Gridlines for bode plot
        DrawGridLines(e.Graphics)

        ' Draw the Phase and Gain curves on bode plot
        DrawPhaseGainCurve(e.Graphics)

    End Sub

    ''' <summary>
    ''' Draws the frame, gain labels (−50 to 50 dB) on the left, phase labels (−180° to 180°) on the
    ''' right, three log-frequency decades from 1 kHz to 1 MHz, and horizontal grid lines. Every
    ''' pen, font and format it creates is disposed at the end.
    ''' </summary>
    Private Sub DrawGridLines(ByVal gBode As Graphics)
        Dim leftOffset As Single = 35
        Dim rightOffset As Single = 40
        Dim bottomOffset As Single = 35
        Dim topOffset As Single = 20

        Dim bodePlotHeight As Single
        Dim bodePlotWidth As Single

        Dim w As Single

        Dim i, j As Integer

        Dim dashValues() As Single = {3, 3}
        Dim innerPen As New Pen(Color.DimGray, 1)
        innerPen.DashStyle = Drawing2D.DashStyle.Custom
        innerPen.DashPattern = dashValues

        Dim innerPenRed As New Pen(Color.Red, 1)
        innerPenRed.DashStyle = Drawing2D.DashStyle.Custom
        innerPenRed.DashPattern = dashValues
        Dim outerPen As New Pen(Color.DarkGray, 1)

        ' Pen used to draw the subgrid for Frequency
        Dim subGrid As New Pen(Color.Gray, 1)

        ' Pen used for the perimeter of the bode plot
        Dim frame As New Pen(Color.Black, 1)

        Dim gainGridSpacing, phaseGridSpacing As Integer
        Dim gainLineLabelPosition As Integer
        Dim gainLineYLocation As Integer

        ' Font used for the labels on the line
        Dim gridLabelFont As Font = New Font("Arial", 8, FontStyle.Regular)
        Dim axisTitleFont As Font = New Font("Arial", 8, FontStyle.Regular)
        Dim bodePlotTitle As Font = New Font("Arial", 9, FontStyle.Bold)

        Dim centerFormat As New StringFormat
        centerFormat.Alignment = StringAlignment.Center
        centerFormat.LineAlignment = StringAlignment.Center

        ' Draw the perimeter of the bode plot
        gBode.Clear(Color.White)

        ' Draw the top perimeter line
        gBode.DrawLine(frame, leftOffset, topOffset, picBodePlot.Width - rightOffset, topOffset)

        ' Draw the botom line
        gBode.DrawLine(frame, leftOffset, picBodePlot.Height - bottomOffset, picBodePlot.Width - rightOffset, picBodePlot.Height - bottomOffset)

        ' Draw the left perimeter line
        gBode.DrawLine(frame, leftOffset, picBodePlot.Height - bottomOffset, leftOffset, topOffset)

        ' Draw the right perimeter line
        gBode.DrawLine(frame, picBodePlot.Width - rightOffset, topOffset, picBodePlot.Width - rightOffset, picBodePlot.Height - bottomOffset)

        ' Calculate the height and width so that the bode plot window can be scaled correctly
        bodePlotHeight = picBodePlot.Height - (bottomOffset + topOffset)
        bodePlotWidth = picBodePlot.Width - (leftOffset + rightOffset)

        ' Calculating the grid spacing in Y for the gain and for the phase
        gainGridSpacing = CInt(bodePlotHeight / 10)
        ' The plot is split into 10 vertical divisions and 3 horizontal decades. For example, a
        ' 300 px plot height gives 30 px per division.
        phaseGridSpacing = CInt(bodePlotWidth / 3)

        ' Used to label the Gain (-50, -40, -30, -20, -10, 0, 10, 20, 30, 40, 50)
        gainLineYLocation = CInt(picBodePlot.Height - bottomOffset)

        ' Eleven labels from the bottom edge upward, one per division, so 0 dB falls on the middle
        ' line.
        For i = -5 To 5
            If i < 0 Then
                ' Negative labels start 4 px further left to make room for the minus sign.
                gBode.DrawString(i * 10, gridLabelFont, Brushes.Green, 13, gainLineYLocation - 6)
            Else
                gBode.DrawString(i * 10, gridLabelFont, Brushes.Green, 17, gainLineYLocation - 6)
            End If
            gainLineYLocation -= gainGridSpacing
        Next i

        gBode.DrawString("Bode Plot", bodePlotTitle, Brushes.Black, leftOffset + CInt(bodePlotWidth / 2) - 30, 3)

        ' Rotate the text so that the Gain can be display vertically
        gBode.RotateTransform(270)

        ' Locate the offset from the edge of the window. For this plot 9 in X and topOffset + bodePlotHeight / 2 [defines center of plot] in y;
        gBode.TranslateTransform(9, topOffset + CInt(bodePlotHeight / 2), Drawing2D.MatrixOrder.Append)
        ' After a 270° rotation with the translation appended, the text runs bottom to top,
        ' centred on the left margin.
        gBode.DrawString("Gain (dB)", gridLabelFont, Brushes.Green, 0, 0, centerFormat)

        gBode.ResetTransform()
        gBode.RotateTransform(90)
        ' Rotates 90° so the phase title reads top to bottom along the right margin.
        gBode.TranslateTransform(picBodePlot.Width - 10, topOffset + CInt(bodePlotHeight / 2), Drawing2D.MatrixOrder.Append)
        gBode.DrawString("Phase (deg)", gridLabelFont, Brushes.Magenta, 0, 0, centerFormat)

        gBode.ResetTransform()

        gainLineYLocation = CInt(picBodePlot.Height - bottomOffset)
        For i = -5 To 5
            ' Phase uses the same divisions, 36° each, so 10 divisions cover −180° to 180°.
            gBode.DrawString(i * 36, gridLabelFont, Brushes.Magenta, picBodePlot.Width - rightOffset + 3, gainLineYLocation - 6)
            gainLineYLocation -= gainGridSpacing
        Next i

        ' Width of one decade in pixels.
        w = bodePlotWidth / 3

        ' Draw the vertical grid lines
        Dim xCo As Integer
        Dim xBase As Integer
        xCo = CInt(leftOffset + w)
        ' Two lines, at the 10 kHz and 100 kHz decade boundaries.
        For i = 0 To 1
            gBode.DrawLine(subGrid, xCo, picBodePlot.Height - bottomOffset, xCo, topOffset)
            xCo += CInt(w)
        Next i
        For i = 0 To 2
            xBase = CInt(leftOffset + CInt(w * i))
            For j = 2 To 9
                ' Minor lines are placed at log10(j) of a decade. For example, with w = 200 px, j
                ' = 2 falls about 60 px past the decade start.
                xCo = xBase + CInt(Log10(j) * w)
                gBode.DrawLine(outerPen, xCo, picBodePlot.Height - bottomOffset, xCo, topOffset)
            Next j
        Next i

        'shift left hand side label
        gainLineLabelPosition = CInt(leftOffset - 6)
        gainLineYLocation = CInt(picBodePlot.Height - bottomOffset + 5)
        For i = 0 To 2
            ' 10^i gives labels 1K, 10K and 100K, each shifted 3 px left of the previous spacing
            ' step.
            gBode.DrawString((10 ^ i) & "K", gridLabelFont, Brushes.Black, gainLineLabelPosition, gainLineYLocation)
            gainLineLabelPosition += phaseGridSpacing - 3
        Next i
        gBode.DrawString("1M", gridLabelFont, Brushes.Black, gainLineLabelPosition, gainLineYLocation)

        gBode.DrawString("Freq (Hz)", axisTitleFont, Brushes.Black, leftOffset + CInt(bodePlotWidth / 2) - 20, gainLineYLocation + 10)

        ' Drawing Gridlines
        Dim FirstPoint As Point
        Dim SecondPoint As Point
        Dim FirstPointInner As Point
        Dim SecondPointInner As Point

        ' Calculate the Y intercept
        FirstPoint = New Point(leftOffset + 3, picBodePlot.Height - bottomOffset)
        SecondPoint = New Point(picBodePlot.Width - rightOffset - 3, picBodePlot.Height - bottomOffset)

        ' Determine the first point top draw the inner grid line
        FirstPointInner = New Point(FirstPoint.X, FirstPoint.Y - gainGridSpacing)
        SecondPointInner = New Point(SecondPoint.X, FirstPoint.Y - gainGridSpacing)
        ' The nine inner lines skip the frame edges. The fifth, at the centre, is red and marks 0
        ' dB and 0°.
        For i = 1 To 9
            If i = 5 Then
                gBode.DrawLine(innerPenRed, FirstPointInner, SecondPointInner)
            Else
                gBode.DrawLine(innerPen, FirstPointInner, SecondPointInner)
            End If
            FirstPointInner.Y -= gainGridSpacing
            SecondPointInner.Y -= gainGridSpacing
        Next i

        ' Disposes the GDI objects created in this method, since a new set is created on every
        ' paint.
        innerPen.Dispose()
        innerPenRed.Dispose()
        outerPen.Dispose()
        subGrid.Dispose()
        frame.Dispose()
        gridLabelFont.Dispose()
        axisTitleFont.Dispose()
        bodePlotTitle.Dispose()
        centerFormat.Dispose()
    End Sub


End Class
