' Models the frequency response of a multiphase power stage under a PID controller and draws the
' resulting Bode plot on picBodePlot. CalculateWcoPhaseGain and CalculateZout each rebuild the
' same complex-impedance chain at one angular frequency w from the control's numeric inputs, the
' selected device's loop data and the MOSFET tables. One returns loop phase and gain, and the
' other stores open- and closed-loop output-impedance magnitudes in ZoutOL and ZoutGain by sweep
' index. The paint handler draws a fixed three-decade grid and then plots the bodeGain and
' bodePhase arrays over it.
Imports System.Numerics

Partial Public Class BaxterPIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Returns the phase in degrees and gain in dB of Fv at angular frequency w (rad/s), so callers
    ''' sweeping frequency must pass 2·π·f. It reads the same inputs as CalculateZout and repeats
    ''' that method's arithmetic up to Lpfgain, so a change to the model has to be made in both
    ''' places to keep the plot and the impedance sweep consistent.
    ''' </summary>
    Private Function CalculateWcoPhaseGain(ByVal w As Single) As stBode
        Dim OpenLoopPhase, OpenLoopGain As Single
        ' Per-phase values come from loop 0 when _loopNumber is 1 and from loop 1 for any other
        ' value. The inductor entry is scaled by 1e-9 and the DCR entry by 1e-3.
        Dim Lph, Rdc As Single 'Inductance and DCR per phase
        If _loopNumber = 1 Then
            Lph = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudInductor * 0.000000001
            Rdc = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudDCR * 0.001
        Else
            Lph = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudInductor * 0.000000001
            Rdc = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudDCR * 0.001
        End If
        ' Holds the phase count itself, not its reciprocal. Lph1 and Rdc1 below divide by it to
        ' get the equivalent of all phases in parallel, e.g. 4 phases of 200 (×1e-9) become 5e-8
        ' H.
        Dim NphInv As Single = numberOfPhases
        Dim C1, ESL1, ESR1 As Single
        Dim b1qty As Single = nudBank1Quantity.Value
        Dim C2, ESL2, ESR2 As Single
        Dim b2qty As Single = nudBank2Quantity.Value
        Dim C3, ESL3, ESR3 As Single
        Dim b3qty As Single = nudBank3Quantity.Value
        Dim C4, ESL4, ESR4 As Single
        Dim b4qty As Single = nudBank4Quantity.Value
        ' Each bank of identical parts in parallel multiplies capacitance by quantity and divides
        ' ESL and ESR by it. For example, 4 parts of 22 (×1e-6) with ESR 4 (×1e-3) give C1 =
        ' 8.8e-5 and ESR1 = 1e-3. A quantity of 0 sets harmless placeholders, because that bank's
        ' impedance is replaced below anyway.
        If b1qty = 0 Then
            C1 = 0.0000000001
            ESL1 = 0
            ESR1 = 0
        Else
            C1 = (nudBank1Cap.Value * 0.000001) * b1qty
            ESL1 = (nudBank1ESL.Value * 0.000000000001) / b1qty
            ESR1 = (nudBank1ESR.Value * 0.001) / b1qty
        End If
        If b2qty = 0 Then
            C2 = 0.0000000001
            ESL2 = 0
            ESR2 = 0
        Else
            C2 = (nudBank2Cap.Value * 0.000001) * b2qty
            ESL2 = (nudBank2ESL.Value * 0.000000000001) / b2qty
            ESR2 = (nudBank2ESR.Value * 0.001) / b2qty
        End If
        If b3qty = 0 Then
            C3 = 0.0000000001
            ESL3 = 0
            ESR3 = 0
        Else
            C3 = (nudBank3Cap.Value * 0.000001) * b3qty
            ESL3 = (nudBank3ESL.Value * 0.000000000001) / b3qty
            ESR3 = (nudBank3ESR.Value * 0.001) / b3qty
        End If
        If b4qty = 0 Then
            C4 = 0.0000000001
            ESL4 = 0
            ESR4 = 0
        Else
            C4 = (nudBank4Cap.Value * 0.000001) * b4qty
            ESL4 = (nudBank4ESL.Value * 0.000000000001) / b4qty
            ESR4 = (nudBank4ESR.Value * 0.001) / b4qty
        End If

        ' The board trace resistance and inductance use the same 1e-3 and 1e-12 scaling as the
        ' bank ESR and ESL.
        Dim Rpcb As Single = nudRpcb.Value * 0.001
        Dim Lpcb As Single = nudLpcb.Value * 0.000000000001
        Dim Vin As Single = nudVin.Value
        Dim Vout As Single = nudVout.Value
        ' The duty ratio weights the two switch resistances. For example, Vin 12 and Vout 1.2 give
        ' D = 0.1, and Rhs 5e-3 with Rls 1e-3 give 0.1·0.005 + 0.9·0.001 = 1.4e-3, which across 2
        ' phases is Ramp = 7e-4.
        Dim D As Single = Vout / Vin
        Dim Rhs As Single = hsMosfet(cboHsMosfet.SelectedIndex).Rds * 0.001
        Dim Rls As Single = lsMosfet(cboLsMosfet.SelectedIndex).Rds * 0.001
        Dim Ramp As Single = (D * Rhs + (1 - D) * Rls) / numberOfPhases
        Dim Lph1 = (Lph / NphInv)
        Dim Rdc1 As Single = Rdc / NphInv
        Dim Lph2 As Single = Lph
        Dim Rdc2 As Single = Rdc
        Dim cs2 As Double = 24000000
        Dim Cs2_ As Double = cs2
        Dim FswTypDniHz As Double = 96000000
        Dim FswTyphz As Double = (2 * Math.PI * FswTypDniHz)
        Dim Kwc As Double = 10000000
        Dim Kwc_ As Double = (2 * Math.PI * Kwc)
        ' AvpBW is multiplied by 1000 and by 2π, so the AVP pole is in rad/s like w.
        Dim KAVP_ As Double = 2 * Math.PI * AvpBW * 1000
        Dim KZLL As Double = 1000000
        Dim KZLL_ As Double = 2 * Math.PI * KZLL
        Dim OutySelect As Double
        ' With loadline disabled, OutySelect and therefore Ft are zero. That removes the loadline
        ' feedback term from Fv and from the Zout expressions.
        If loadlineEn Then
            OutySelect = loadline
        Else
            OutySelect = 0
        End If
        Dim R1 As Double = 1.0000000000000001E-07
        ' R1 cancels out, because wPesrx reduces to Rdc1/Lph1 = Rdc/Lph, the same value as wzescx.
        ' In Ft the zero at wzescx and the pole at wPesrx therefore coincide, leaving OutySelect
        ' times the AVP low-pass.
        Dim wzesrx As Double = Lph1 / (Rdc1 * R1)
        Dim wzescx As Double = 1 / (Lph2 / Rdc2)
        Dim wPesrx As Double = 1 / (wzesrx * R1)
        Dim wPescx As Double = 2
        Dim wPesldc As Double = 1016
        Dim deltimediv As Double
        deltimediv = 10 / 96000000 ' Assuming frequency 96M
        Dim deldelfs As Double = 3.0000000000000004E-08
        Dim deldely As Double = 1 / (2 * 24000000)
        Dim deltipee As Double
        ' The three delays are summed into one dead time. 10/96e6 ≈ 1.042e-7, plus 3e-8, plus
        ' 1/48e6 ≈ 2.08e-8, gives about 1.54e-7 s, which delmidelx turns into a phase lag of
        ' w·1.54e-7 radians.
        deltipee = deltimediv + deldelfs + deldely
        Dim P2 As Double = 10000000
        Dim P2_ = (2 * Math.PI * P2)
        ' lpf1 and lpf2 are converted to rad/s to match w. They set the two first-order low-pass
        ' factors x1 and x2.
        Dim Fbwlpf = 2 * Math.PI * lpf1
        Dim HBWLPF As Double = 2 * Math.PI * lpf2
        Dim Rs As Complex, H, H1, H2, H3, Znet As Complex
        Dim Rhc As Complex
        Dim Z1, Z2, Ft As Complex
        Dim Zload, Zopen, Zol, Gi As Complex
        Dim x, x1, x2 As Complex
        ' Rs is s = j·w, the Laplace variable evaluated on the imaginary axis, and every impedance
        ' below is built from it.
        Rs = New Complex(0, w)
        Dim P3 As Complex = New Complex(1 / cs2, 0)
        ' Both PID branches scale by 1/cs2. The integral term is Yi = cs2·ki/s and the derivative
        ' term is Yd = s·Kd/cs2, so x = Kp + cs2·ki/s + s·Kd/cs2.
        Dim Y1 As Complex = P3 / ki
        Dim Y2 As Complex = P3 * Kd
        Dim Yi As Complex = 1 / (Rs * Y1)
        Dim Yd As Complex = Rs * Y2
        x = Kp + Yi + Yd
        ' Each factor 1/(1 + s/ωc) has unity gain well below ωc, is 3 dB down at ωc and lags 45°.
        x1 = 1 / (1 + (Rs / Fbwlpf))
        x2 = 1 / (1 + (Rs / HBWLPF))
        ' Rhc is the source impedance of the parallel phases: switch resistance plus DCR, in
        ' series with the combined inductance.
        Rhc = New Complex(Ramp + Rdc1, w * Lph1)
        ' C1 = bulk cap, ESL1 = total ESL of all bulk caps by quantity
        If b1qty <> 0 Then
            ' A populated bank is a series ESR, ESL and C branch. An empty bank becomes a 1e8 Ω
            ' resistor, which hardly loads the parallel combination below.
            H = ESR1 + (Rs * ESL1) + (1 / (Rs * C1))
        Else
            H = New Complex(100000000, 0)
        End If
        If b2qty <> 0 Then
            H1 = ESR2 + (Rs * ESL2) + (1 / (Rs * C2))
        Else
            H1 = New Complex(100000000, 0)
        End If

        If b3qty <> 0 Then
            H2 = ESR3 + (Rs * ESL3) + (1 / (Rs * C3))
        Else
            H2 = New Complex(100000000, 0)
        End If
        If b4qty <> 0 Then
            H3 = ESR4 + (Rs * ESL4) + (1 / (Rs * C4))
        Else
            H3 = New Complex(100000000, 0)
        End If

        ' Z1 and Z2 each put two banks in parallel. With H at 1e8 for an empty bank, Z1 ≈ H1, and
        ' if both banks in a pair are empty the pair becomes about 5e7 Ω.
        Z1 = H * H1 / (H + H1) ' Bulk + backup
        Z2 = H2 * H3 / (H2 + H3)

        ' Znet is the series board impedance that separates the Z1 group from the Z2 group.
        Znet = New Complex(Rpcb, w * Lpcb)
        ' Zload, Zopen and Zol come from one ladder: Rhc feeds Z1 to ground, then Znet leads to Z2
        ' to ground. They share the denominator (Znet+Z2)(Rhc+Z1)+Rhc·Z1, and Zol is the impedance
        ' looking back into the output at Z2.
        Zload = Z1 * Z2 / ((Znet + Z2) * (Rhc + Z1) + Rhc * Z1)
        Zopen = (Z1 + Znet + Z2) / (Rhc * (Z1 + Znet + Z2) + Z1 * (Znet + Z2))
        ' Ft combines OutySelect, the lead-lag ratio and a first-order AVP low-pass
        ' KAVP_/(KAVP_+s). It is zero whenever loadline is disabled.
        Ft = OutySelect * ((1 + Rs / wzescx) / (1 + Rs / wPesrx)) * (KAVP_ / (KAVP_ + Rs))
        Zol = Z2 * (Znet * (Rhc + Z1) + Rhc * Z1) / ((Z2 + Znet) * (Rhc + Z1) + Rhc * Z1)
        ' Gi is used only by CalculateZout, inside its Za term.
        Gi = (1 - Zol / Z2) * Z1 / (Z1 + Rhc)
        ' This equals e^(−j·w·deltipee): unit magnitude with a linearly growing phase lag.
        Dim delmidelx As Complex = New Complex(Math.Cos(w * deltipee), -Math.Sin(w * deltipee))
        Dim Vdcvdci As Complex = New Complex(1 / Vout, 0)
        Dim Dwc As Complex = Kwc_ / (Kwc_ + Rs)
        Dim P2ByFswTyphz As Complex = P2_ / (P2_ + Rs)
        Dim CompFb As Complex = New Complex(Fsw / FswTypDniHz, 0)
        ' Lpfgain is the controller-side loop product: a constant 2·1016, the delay, two
        ' first-order poles at 2π·1e7 rad/s, the two filters and the PID term x.
        Dim Lpfgain As Complex = (wPescx * wPesldc) * delmidelx * P2ByFswTyphz * Dwc * x1 * x2 * x
        ' Fv is forward gain times Zload, divided by one plus the loadline feedback through Zopen
        ' and Ft. With Ft = 0 it reduces to Lpfgain·CompFb·Vin·Zload.
        Dim Fv As Complex = Lpfgain * CompFb * Vin * Zload / (1 + Lpfgain * CompFb * Vin * Zopen * Ft)
        ' Math.Atan2 returns a value in (−180°, 180°], so the test below always shifts by 180°.
        ' For example, −30° becomes 150° and 45° becomes −135°, which keeps the result within
        ' ±180.
        OpenLoopPhase = (180 / Math.PI) * Math.Atan2(Fv.Imaginary, Fv.Real)
        If OpenLoopPhase <= 0 And OpenLoopPhase >= -360 Then
            OpenLoopPhase += 180
        Else
            OpenLoopPhase -= 180
        End If
        ' The gain is in dB, so |Fv| = 10 gives 20 and |Fv| = 0.1 gives −20.
        OpenLoopGain = CSng(20 * Math.Log10(Complex.Abs(Fv)))
        CalculateWcoPhaseGain.Phase = OpenLoopPhase
        CalculateWcoPhaseGain.Gain = OpenLoopGain
    End Function

    ''' <summary>
    ''' Fills ZoutOL(index) and ZoutGain(index) for one sweep point at angular frequency w. The
    ''' running maxima ZoutOLMax and ZoutMax are only ever raised here, so a caller that wants
    ''' per-sweep maxima must reset them before the sweep starts.
    ''' </summary>
    Private Sub CalculateZout(ByVal index As Integer, ByVal w As Single)
        Dim Lph, Rdc As Single
        If _loopNumber = 1 Then
            Lph = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudInductor * 0.000000001
            Rdc = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudDCR * 0.001
        Else
            Lph = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudInductor * 0.000000001
            Rdc = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudDCR * 0.001
        End If
        Dim NphInv As Single = numberOfPhases
        Dim C1, ESL1, ESR1 As Single
        Dim b1qty As Single = nudBank1Quantity.Value
        Dim C2, ESL2, ESR2 As Single
        Dim b2qty As Single = nudBank2Quantity.Value
        Dim C3, ESL3, ESR3 As Single
        Dim b3qty As Single = nudBank3Quantity.Value
        Dim C4, ESL4, ESR4 As Single
        Dim b4qty As Single = nudBank4Quantity.Value
        ' The bank, MOSFET and delay arithmetic down to Lpfgain duplicates CalculateWcoPhaseGain
        ' exactly. Keep both in step when editing.
        If b1qty = 0 Then
            C1 = 0.0000000001
            ESL1 = 0
            ESR1 = 0
        Else
            C1 = (nudBank1Cap.Value * 0.000001) * b1qty
            ESL1 = (nudBank1ESL.Value * 0.000000000001) / b1qty
            ESR1 = (nudBank1ESR.Value * 0.001) / b1qty
        End If
        If b2qty = 0 Then
            C2 = 0.0000000001
            ESL2 = 0
            ESR2 = 0
        Else
            C2 = (nudBank2Cap.Value * 0.000001) * b2qty
            ESL2 = (nudBank2ESL.Value * 0.000000000001) / b2qty
            ESR2 = (nudBank2ESR.Value * 0.001) / b2qty
        End If
        If b3qty = 0 Then
            C3 = 0.0000000001
            ESL3 = 0
            ESR3 = 0
        Else
            C3 = (nudBank3Cap.Value * 0.000001) * b3qty
            ESL3 = (nudBank3ESL.Value * 0.000000000001) / b3qty
            ESR3 = (nudBank3ESR.Value * 0.001) / b3qty
        End If
        If b4qty = 0 Then
            C4 = 0.0000000001
            ESL4 = 0
            ESR4 = 0
        Else
            C4 = (nudBank4Cap.Value * 0.000001) * b4qty
            ESL4 = (nudBank4ESL.Value * 0.000000000001) / b4qty
            ESR4 = (nudBank4ESR.Value * 0.001) / b4qty
        End If

        Dim Rpcb As Single = nudRpcb.Value * 0.001
        Dim Lpcb As Single = nudLpcb.Value * 0.000000000001
        Dim Vin As Single = nudVin.Value
        Dim Vout As Single = nudVout.Value
        Dim D As Single = Vout / Vin
        Dim Rhs As Single = hsMosfet(cboHsMosfet.SelectedIndex).Rds * 0.001
        Dim Rls As Single = lsMosfet(cboLsMosfet.SelectedIndex).Rds * 0.001
        Dim Ramp As Single = (D * Rhs + (1 - D) * Rls) / numberOfPhases
        Dim Lph1 = (Lph / NphInv)
        Dim Rdc1 As Single = Rdc / NphInv
        Dim Lph2 As Single = Lph
        Dim Rdc2 As Single = Rdc
        Dim cs2 As Double = 24000000
        Dim Cs2_ As Double = cs2
        Dim FswTypDniHz As Double = 96000000
        Dim FswTyphz As Double = (2 * Math.PI * FswTypDniHz)
        Dim Kwc As Double = 10000000
        Dim Kwc_ As Double = (2 * Math.PI * Kwc)
        Dim KAVP_ As Double = 2 * Math.PI * AvpBW * 1000
        Dim KZLL As Double = 1000000
        Dim KZLL_ As Double = 2 * Math.PI * KZLL
        Dim OutySelect As Double
        If loadlineEn Then
            OutySelect = loadline
        Else
            OutySelect = 0
        End If
        Dim R1 As Double = 1.0000000000000001E-07
        Dim wzesrx As Double = Lph1 / (Rdc1 * R1)
        Dim wzescx As Double = 1 / (Lph2 / Rdc2)
        Dim wPesrx As Double = 1 / (wzesrx * R1)
        Dim wPescx As Double = 2
        Dim wPesldc As Double = 1016
        Dim deltimediv As Double
        deltimediv = 10 / 96000000 ' Assuming frequency 96M
        Dim deldelfs As Double = 3.0000000000000004E-08
        Dim deldely As Double = 1 / (2 * 24000000)
        Dim deltipee As Double
        deltipee = deltimediv + deldelfs + deldely
        Dim P2 As Double = 10000000
        Dim P2_ = (2 * Math.PI * P2)
        Dim Fbwlpf = 2 * Math.PI * lpf1
        Dim HBWLPF As Double = 2 * Math.PI * lpf2
        Dim Rs As Complex, H, H1, H2, H3, Znet As Complex
        Dim Rhc As Complex
        Dim Z1, Z2, Ft As Complex
        Dim Zload, Zopen, Zol, Gi As Complex
        Dim x, x1, x2 As Complex
        Rs = New Complex(0, w)
        Dim P3 As Complex = New Complex(1 / cs2, 0)
        Dim Y1 As Complex = P3 / ki
        Dim Y2 As Complex = P3 * Kd
        Dim Yi As Complex = 1 / (Rs * Y1)
        Dim Yd As Complex = Rs * Y2
        x = Kp + Yi + Yd
        x1 = 1 / (1 + (Rs / Fbwlpf))
        x2 = 1 / (1 + (Rs / HBWLPF))
        Rhc = New Complex(Ramp + Rdc1, w * Lph1)
        ' C1 = bulk cap, ESL1 = total ESL of all bulk caps by quantity
        If b1qty <> 0 Then
            H = ESR1 + (Rs * ESL1) + (1 / (Rs * C1))
        Else
            H = New Complex(100000000, 0)
        End If
        If b2qty <> 0 Then
            H1 = ESR2 + (Rs * ESL2) + (1 / (Rs * C2))
        Else
            H1 = New Complex(100000000, 0)
        End If

        If b3qty <> 0 Then
            H2 = ESR3 + (Rs * ESL3) + (1 / (Rs * C3))
        Else
            H2 = New Complex(100000000, 0)
        End If
        If b4qty <> 0 Then
            H3 = ESR4 + (Rs * ESL4) + (1 / (Rs * C4))
        Else
            H3 = New Complex(100000000, 0)
        End If

        Z1 = H * H1 / (H + H1) ' Bulk + backup
        Z2 = H2 * H3 / (H2 + H3)

        Znet = New Complex(Rpcb, w * Lpcb)
        Zload = Z1 * Z2 / ((Znet + Z2) * (Rhc + Z1) + Rhc * Z1)
        Zopen = (Z1 + Znet + Z2) / (Rhc * (Z1 + Znet + Z2) + Z1 * (Znet + Z2))
        Ft = OutySelect * ((1 + Rs / wzescx) / (1 + Rs / wPesrx)) * (KAVP_ / (KAVP_ + Rs))
        Zol = Z2 * (Znet * (Rhc + Z1) + Rhc * Z1) / ((Z2 + Znet) * (Rhc + Z1) + Rhc * Z1)
        Gi = (1 - Zol / Z2) * Z1 / (Z1 + Rhc)
        Dim delmidelx As Complex = New Complex(Math.Cos(w * deltipee), -Math.Sin(w * deltipee))
        Dim Vdcvdci As Complex = New Complex(1 / Vout, 0)
        Dim Dwc As Complex = Kwc_ / (Kwc_ + Rs)
        Dim P2ByFswTyphz As Complex = P2_ / (P2_ + Rs)
        Dim CompFb As Complex = New Complex(Fsw / FswTypDniHz, 0)
        Dim Lpfgain As Complex = (wPescx * wPesldc) * delmidelx * P2ByFswTyphz * Dwc * x1 * x2 * x
        ' The open-loop output impedance is |Zol|: the power-stage ladder seen from the output
        ' with no control action.
        ZoutOL(index) = Complex.Abs(Zol)
        If ZoutOL(index) > ZoutOLMax Then
            ZoutOLMax = ZoutOL(index)
        End If
        Dim Za, Zb, Zc As Complex
        ' When Ft is zero, Za collapses to Zol and Zb to 1 + Zload·CompFb·Lpfgain·Vin. Zc is then
        ' the open-loop impedance divided by one plus the loop gain.
        Za = Zol + Gi * Zload * CompFb * Lpfgain * Ft * Vin + Zopen * CompFb * Lpfgain * Ft * Vin * Zol
        Zb = Zload * CompFb * Lpfgain * Vin + Zopen * CompFb * Lpfgain * Ft * Vin + 1
        Zc = Za / Zb
        ' Only the magnitude is stored, in ohms, not in dB. Phase information of Zc is discarded.
        ZoutGain(index) = Complex.Abs(Zc)
        If ZoutGain(index) > ZoutMax Then
            ZoutMax = ZoutGain(index)
        End If
    End Sub

    ''' <summary>
    ''' The grid is drawn first because DrawGridLines clears the surface to white. The curves must
    ''' come after it or they would be erased.
    ''' </summary>
    Private Sub picBodePlot_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picBodePlot.Paint
        MyBase.OnPaint(e)
        ' Anti-aliasing applies to both the grid and the curve paths drawn on this Graphics.
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        DrawGridLines(e.Graphics)
        DrawPhaseGainCurve(e.Graphics)
    End Sub
    ''' <summary>
    ''' Draws the frame, a ±50 dB gain scale on the left, a ±180° phase scale on the right and a
    ''' three-decade log frequency axis. Margins of 35/40 px horizontally and 35/20 px vertically
    ''' must match those in DrawPhaseGainCurve so the curves line up with the grid.
    ''' </summary>
    Private Sub DrawGridLines(ByVal gBode As Graphics)
        Dim xOff, yOff As Single
        Dim sectionWidth, sectionHeight As Integer
        Dim xOffset As Single = 35
        Dim rightxOffset As Single = 40
        Dim yOffset As Single = 35
        Dim rightyOffset As Single = 20
        ' Dash and gap lengths of 3 are in units of pen width, so at width 1 these are 3 px dashes
        ' with 3 px gaps.
        Dim patArray As Single() = {3, 3}
        Dim magHorizontalLine As Pen = New Pen(Color.DimGray, 1)

        magHorizontalLine.DashStyle = Drawing2D.DashStyle.Custom
        magHorizontalLine.DashPattern = patArray
        Dim magHorizontalLineZero As Pen = New Pen(Color.Red, 1)
        magHorizontalLineZero.DashStyle = Drawing2D.DashStyle.Custom
        magHorizontalLineZero.DashPattern = patArray
        Dim magLogVerticalLines As Pen = New Pen(Color.DarkGray, 1)
        Dim magLogVerticalgrid As Pen = New Pen(Color.Gray, 1)
        Dim magVertcalLine As Pen = New Pen(Color.Black, 1)
        Dim shFmtFont As Font = New Font("Arial", 8, FontStyle.Regular)
        Dim magnitudeShFmtFont As Font = New Font("Arial", 8, FontStyle.Regular)
        Dim fontAngle As Font = New Font("Arial", 9, FontStyle.Bold)
        Dim magnitudeShFmt As StringFormat = New StringFormat

        magnitudeShFmt.Alignment = StringAlignment.Center
        magnitudeShFmt.LineAlignment = StringAlignment.Center
        gBode.Clear(Color.White)
        gBode.DrawLine(magVertcalLine, xOffset, rightyOffset, (picBodePlot.Width) - rightxOffset, (rightyOffset))
        'Horizontal Line at bottom of graph
        gBode.DrawLine(magVertcalLine, xOffset, (picBodePlot.Height) - yOffset, picBodePlot.Width - rightxOffset, picBodePlot.Height - yOffset)
        'Vertical line at left of graph
        gBode.DrawLine(magVertcalLine, xOffset, picBodePlot.Height - yOffset, xOffset, rightyOffset)
        'Vertical line at right of graph
        gBode.DrawLine(magVertcalLine, picBodePlot.Width - rightxOffset, rightyOffset, picBodePlot.Width - rightxOffset, picBodePlot.Height - yOffset)
        'Vertical text of graph
        yOff = (picBodePlot.Height - (yOffset + rightyOffset))
        xOff = (picBodePlot.Width - (xOffset + rightxOffset))
        ' The plot height is split into 10 equal rows and the width into 3 decades. CInt rounding
        ' means rows and decades can be off by a pixel from the curve scaling.
        sectionHeight = CInt(yOff / 10)
        sectionWidth = CInt(xOff / 3)
        ' Labels are drawn bottom-up from the lower frame edge, so 11 labels from −50 to 50 land
        ' on the 11 row boundaries.
        Dim yc As Integer = picBodePlot.Height - yOffset

        'Horizontal Lines and text of graph
        For sectiony = -5 To 5
            'Formatting of vertical text
            If sectiony < 0 Then
                ' Negative values get 4 px less indent so their minus sign does not push the
                ' digits right of the positive labels.
                gBode.DrawString(sectiony * 10, shFmtFont, Brushes.Green, 13, yc - 6)
            Else
                gBode.DrawString(sectiony * 10, shFmtFont, Brushes.Green, 13 + 4, yc - 6)
            End If
            yc -= sectionHeight
        Next
        gBode.DrawString("Bode Plot", fontAngle, Brushes.Black, xOffset + CInt(xOff / 2) - 30, 3)
        ' The rotation is applied first and the translation appended after it. The text therefore
        ' turns about the origin and is then moved to the left margin at mid-height, where the
        ' centred StringFormat centres it on that point.
        gBode.RotateTransform(270)
        gBode.TranslateTransform(9, rightyOffset + CInt(yOff / 2), Drawing2D.MatrixOrder.Append)
        gBode.DrawString("Gain (dB)", shFmtFont, Brushes.Green, 0, 0, magnitudeShFmt)
        ' Resetting here stops the 270° rotation from compounding with the 90° rotation that
        ' follows.
        gBode.ResetTransform()
        gBode.RotateTransform(90)
        gBode.TranslateTransform(picBodePlot.Width - 10, rightyOffset + CInt(yOff / 2), Drawing2D.MatrixOrder.Append)
        gBode.DrawString("Phase (deg)", shFmtFont, Brushes.Magenta, 0, 0, magnitudeShFmt)
        gBode.ResetTransform()
        yc = picBodePlot.Height - yOffset

        ' The phase labels step by 360\10 = 36 with integer division, giving −180 to 180 on the
        ' same 11 row boundaries as the gain labels.
        For sectionY = -5 To 5
            'Formatting of vertical phase text on the right of graph
            gBode.DrawString(sectionY * (360 \ 10), shFmtFont, Brushes.Magenta, picBodePlot.Width - rightxOffset + 3, yc - 6)
            yc -= sectionHeight
        Next
        ' the below for loop draw the log scale vertical gridlines (inside the graph)(Frequency in Hz)
        Dim sectionStartPos As Integer
        Dim pixelInc As Integer
        ' The two solid lines mark the decade boundaries one and two decade-widths in from the
        ' left frame.
        Dim inc As Single = xOff / 3
        Dim xo As Integer = CInt(xOffset + inc)
        For section = 0 To 1
            gBode.DrawLine(magLogVerticalgrid, xo, picBodePlot.Height - yOffset, xo, rightyOffset)
            xo += CInt(inc)
        Next

        ' Within each decade a line sits at log10(n)·inc for n = 2 to 9. For example, with inc =
        ' 100 px, n = 2 falls 30 px and n = 5 falls 70 px from the decade start.
        For section = 0 To 2
            sectionStartPos = CInt(xOffset + CInt(inc * section))
            For logValue = 2 To 9
                pixelInc = CInt(System.Math.Log10(logValue) * inc)
                xo = sectionStartPos + pixelInc
                gBode.DrawLine(magLogVerticalLines, xo, picBodePlot.Height - yOffset, xo, rightyOffset)
            Next
        Next

        ' Frequency labels start slightly left of the frame so each value roughly centres under
        ' its decade line.
        Dim xpArray = CInt(xOffset - 6)
        Dim ypArray = CInt(picBodePlot.Height - yOffset + 5)

        'X axis below of graph
        For i = 0 To 2
            ' Math.Pow(10, i) yields 1, 10 and 100, giving labels 1K, 10K and 100K. 1M is added
            ' separately at the right end.
            gBode.DrawString(Math.Pow(10, i) & "K", shFmtFont, Brushes.Black, xpArray, ypArray)
            xpArray += (sectionWidth - 3)

        Next
        gBode.DrawString("1M", shFmtFont, Brushes.Black, xpArray, ypArray)
        gBode.DrawString("Freq (Hz)", magnitudeShFmtFont, Brushes.Black, xOffset + CInt(xOff / 2) - 20, ypArray + 10)


        Dim startPoint As Point = New Point(CInt(xOffset + 3), picBodePlot.Height - yOffset)
        Dim endPoint As Point = New Point(picBodePlot.Width - rightxOffset - 3, picBodePlot.Height - yOffset)
        ' The first dashed line is one row above the bottom, and the loop draws nine, leaving the
        ' frame edges solid.
        Dim startLinePoint As Point = New Point(startPoint.X, startPoint.Y - sectionHeight)
        Dim endLinePoint = New Point(endPoint.X, startPoint.Y - sectionHeight)

        For JCount = 1 To 9
            ' The fifth line is 5 rows up from −50, which is the 0 dB label, so it gets the red
            ' pen.
            If JCount = 5 Then
                gBode.DrawLine(magHorizontalLineZero, startLinePoint, endLinePoint)


            Else
                gBode.DrawLine(magHorizontalLine, startLinePoint, endLinePoint)


            End If

            startLinePoint.Y -= sectionHeight
            endLinePoint.Y -= sectionHeight
        Next

        ' Every pen, font and StringFormat created here is disposed, because this runs on every
        ' repaint.
        magHorizontalLine.Dispose()
        magHorizontalLineZero.Dispose()
        magLogVerticalLines.Dispose()
        magLogVerticalgrid.Dispose()
        magVertcalLine.Dispose()
        shFmtFont.Dispose()
        magnitudeShFmtFont.Dispose()
        fontAngle.Dispose()
        magnitudeShFmt.Dispose()
    End Sub

    'Draw phase and gain curves
    Public Sub DrawPhaseGainCurve(ByVal gBode As Graphics)
        ' Plots 270 points per curve: bodeGain on a ±50 dB scale and bodePhase on a ±180° scale
        ' across the same grid DrawGridLines draws. Both arrays must hold at least 270 entries,
        ' indexed 0 to 269.
        Dim autoScroll1 As Boolean

        ' Graph boundaries
        Dim xOffset As Single = 35
        Dim rightxOffset As Single = 40
        Dim yOffset As Single = 35
        Dim rightyOffset As Single = 20
        ' These margins repeat DrawGridLines' values, so the curves fill the same rectangle as the
        ' grid.
        Dim h = picBodePlot.Height - (rightyOffset + yOffset) 'Height of graph area'
        Dim w = picBodePlot.Width - (xOffset + rightxOffset) 'Width of graph area'
        Dim pixelInc1 = w / 270

        ' Generate grid coordinates on x-axis for three decades (90 divisions each)
        Dim xGridCoordinate() As Integer
        ' Entries 0 to 269 are filled, and index 270 is never written or read.
        ReDim xGridCoordinate(270)

        Dim SectionStartPos As Integer
        Dim SectionWidth As Single
        SectionWidth = w / 3

        'Initialize the frequency gridlines
        Dim i = 0
        ' Each decade gets its start point plus 89 points at log10(1 + k/10)·SectionWidth for k =
        ' 1 to 89, i.e. multipliers 1.1 to 9.9. That is 90 points per decade. With SectionWidth
        ' 100, k = 10 lands 30 px in.
        For j = 0 To 2
            'Display grids between Decade
            SectionStartPos = xOffset + Math.Round(SectionWidth * j)
            xGridCoordinate(i) = SectionStartPos
            i += 1
            For k = 1 To 89
                xGridCoordinate(i) = SectionStartPos + Math.Round(System.Math.Log10(1 + k / 10) * SectionWidth)
                i += 1
            Next
        Next
        ' -------------Plotting the Bode Gain Curve-------------------

        ' Calculating offset on y-axis for every 1dB change
        Dim pixelIncMag As Single = h / 100
        ' Graph x-axis coordinate initialization
        Dim x1 As Single = xGridCoordinate(0)
        Dim x2 As Single = xGridCoordinate(1)
        Dim y1 As Single
        ' y maps gain linearly: 50 dB goes to the top edge, −50 dB to the bottom edge and 0 dB to
        ' mid-height. pixelIncMag is pixels per dB.
        y1 = ((50 - bodeGain(0)) * pixelIncMag) + rightyOffset
        Dim Y2 As Single
        Y2 = ((50 - bodeGain(1)) * pixelIncMag) + rightyOffset

        ' Drawing the gain curve

        Dim GainGrphPath As New Drawing2D.GraphicsPath
        ' A segment is added only when both ends lie strictly inside the plot, so values at or
        ' beyond ±50 dB are not drawn.
        autoScroll1 = y1 > rightyOffset And Y2 > rightyOffset And y1 < (picBodePlot.Height - yOffset) And Y2 < (picBodePlot.Height - yOffset)
        If autoScroll1 Then
            GainGrphPath.AddLine(x1, y1, x2, Y2)
        End If

        ' The loop starts at 1 because segment 0 to 1 was handled above. It ends at 268 so that i
        ' + 1 reaches 269, the last filled coordinate.
        For i = 1 To 268

            x1 = xGridCoordinate(i)
            x2 = xGridCoordinate(i + 1)
            y1 = Y2
            ' Each new point reuses the previous Y2 as its start, so each gain value is converted
            ' to pixels once.
            Y2 = ((50 - bodeGain(i + 1)) * pixelIncMag) + rightyOffset
            autoScroll1 = y1 > rightyOffset And Y2 > rightyOffset And y1 < (picBodePlot.Height - yOffset) And Y2 < (picBodePlot.Height - yOffset)
            If autoScroll1 Then
                GainGrphPath.AddLine(x1, y1, x2, Y2)
            End If
        Next i

        ' Preparing a pen for plotting bode curve

        Dim GainPen As New Pen(Color.Green, 2)
        ' One DrawPath call renders all segments with the 2 px green pen, after which the pen and
        ' path are released.
        gBode.DrawPath(GainPen, GainGrphPath)
        GainPen.Dispose()
        GainGrphPath.Dispose()

        ' -------------- Plotting the Bode Phase Curve --------------

        pixelIncMag = h / 360
        ' Graph x-axis coordinate initialization
        x1 = xGridCoordinate(0)
        x2 = xGridCoordinate(1)
        ' Graph y-axis coordinate initialization
        y1 = ((180 - bodePhase(0)) * pixelIncMag) + rightyOffset
        ' Phase uses h/360 pixels per degree: 180° maps to the top edge and −180° to the bottom.
        Y2 = ((180 - bodePhase(1)) * pixelIncMag) + rightyOffset
        ' Drawing phase curve.
        Dim PhaseGrphPath As New Drawing2D.GraphicsPath
        ' Phase segments are kept only when both ends lie below the top edge, and the bottom edge
        ' is not tested.
        If y1 > rightyOffset And Y2 > rightyOffset Then
            PhaseGrphPath.AddLine(x1, y1, x2, Y2)
        End If
        ' Draw phase as separate line segments. Take care of Y-axis scroll
        For i = 1 To 268
            x1 = xGridCoordinate(i)
            x2 = xGridCoordinate(i + 1)
            y1 = Y2
            Y2 = ((180 - bodePhase(i + 1)) * pixelIncMag) + rightyOffset
            ' The same top-edge test as above applies to each remaining phase segment.
            If y1 > rightyOffset And Y2 > rightyOffset Then
                PhaseGrphPath.AddLine(x1, y1, x2, Y2)
            End If
        Next i
        ' Prepare a pen for bode phase curve
        Dim shadowPattern As Single() = {6, 2}
        ' The 6-on 2-off dash distinguishes phase from the solid gain curve, matching the magenta
        ' phase labels.
        Dim PhasePen As New Pen(Color.Magenta, 2)
        PhasePen.DashStyle = Drawing2D.DashStyle.Custom
        PhasePen.DashPattern = shadowPattern
        ' The phase curve is drawn after the gain curve, so where they overlap the phase dashes
        ' lie on top.
        gBode.DrawPath(PhasePen, PhaseGrphPath)
        PhasePen.Dispose()
        PhaseGrphPath.Dispose()
    End Sub
End Class
