' Models a multiphase converter's output impedance one frequency at a time and paints the results
' as a Bode plot. CalculateZout takes an angular frequency w, reads the form controls, the
' selected device's loop data and class fields, and builds complex impedances and a control-loop
' gain. It stores |Zo_ph| in ZoutOL and the closed-loop magnitude in ZoutGain at the given index,
' and raises ZoutOLMax and ZoutMax. On paint, the grid is drawn first because it clears the
' surface, then the gain and phase curves from bodeGain and bodePhase. The two drawing methods
' repeat the same margin values, so the grid and the curves only line up while those values match.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Numerics
Partial Public Class MeldaraPIDUC
    Inherits System.Windows.Forms.UserControl

#Region " VARIABLES GLOBAIS "

#End Region

#Region " CONTROLES "

#End Region

#Region " ZOUT "

    ''' <summary>
    ''' Here s = j·w. The two maxima are only ever raised here and never lowered, so each keeps the
    ''' largest value seen until something else resets it.
    ''' </summary>
    Private Sub CalculateZout(ByVal index As Integer, ByVal w As Single)

        Dim Lout, Rout As Single

        ' A _loopNumber of 0 selects loop entry 0; any other value selects entry 1. The scale
        ' factors turn the inductor value into henries from nano units and the DCR into ohms from
        ' milli units.
        If (_loopNumber = 0) Then
            Lout = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudInductor * 1E-09
            Rout = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).nudDCR * 0.001
        Else
            Lout = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudInductor * 1E-09
            Rout = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(1).nudDCR * 0.001
        End If

        ' Inductance, DCR and switch resistance are all divided by the phase count. With Single
        ' arithmetic, zero phases gives Infinity or NaN rather than an exception.
        Dim Npcb As Single = numberOfPhases
        Dim Cpcb1, Esr_pcb1, Esl_pcb1 As Single
        Dim Bank_qcap As Single = nudBank1Quantity.Value

        Dim Cpcb2, Esr_pcb2, Esl_pcb2 As Single
        Dim Bank2_qcap As Single = nudBank2Quantity.Value
        Dim Cpcb3, Esr_pcb3, Esl_pcb3 As Single
        Dim Bank3_qcap As Single = nudBank3Quantity.Value
        Dim Cpcb4, Esr_pcb4, Esl_pcb4 As Single
        Dim Bank4_qcap As Single = nudBank4Quantity.Value

        ' For a populated bank, capacitance grows with the part count while ESL and ESR shrink, as
        ' for identical parts in parallel. For example, 4 parts of 22 µF and 2 mΩ give 88e-6 F and
        ' 0.5 mΩ. An empty bank gets a placeholder here and is replaced by an open circuit further
        ' down.
        If (Bank_qcap = 0) Then
            Cpcb1 = 0.0000000001
            Esl_pcb1 = 0
            Esr_pcb1 = 0
        Else
            Cpcb1 = CDbl(nudBank1Cap.Value) * 0.000001 * Bank_qcap
            Esl_pcb1 = CDbl(nudBank1ESL.Value) * 0.000000000001 / Bank_qcap
            Esr_pcb1 = CDbl(nudBank1ESR.Value) * 0.001 / Bank_qcap
        End If

        If (Bank2_qcap = 0) Then
            Cpcb2 = 0.0000000001
            Esl_pcb2 = 0
            Esr_pcb2 = 0
        Else
            Cpcb2 = CDbl(nudBank2Cap.Value) * 0.000001 * Bank2_qcap
            Esl_pcb2 = CDbl(nudBank2ESL.Value) * 0.000000000001 / Bank2_qcap
            Esr_pcb2 = CDbl(nudBank2ESR.Value) * 0.001 / Bank2_qcap
        End If

        If (Bank3_qcap = 0) Then
            Cpcb3 = 0.0000000001
            Esl_pcb3 = 0
            Esr_pcb3 = 0
        Else
            Cpcb3 = CDbl(nudBank3Cap.Value) * 0.000001 * Bank3_qcap
            Esl_pcb3 = CDbl(nudBank3ESL.Value) * 0.000000000001 / Bank3_qcap
            Esr_pcb3 = CDbl(nudBank3ESR.Value) * 0.001 / Bank3_qcap
        End If

        If (Bank4_qcap = 0) Then
            Cpcb4 = 0.0000000001
            Esl_pcb4 = 0
            Esr_pcb4 = 0
        Else
            Cpcb4 = CDbl(nudBank4Cap.Value) * 0.000001 * Bank4_qcap
            Esl_pcb4 = CDbl(nudBank4ESL.Value) * 0.000000000001 / Bank4_qcap
            Esr_pcb4 = CDbl(nudBank4ESR.Value) * 0.001 / Bank4_qcap
        End If


        Dim Resr_pcb As Single = CDbl(nudRpcb.Value) * 0.001
        Dim Lesr_pcb As Single = CDbl(nudLpcb.Value) * 0.000000000001

        Dim Vin As Single = nudVin.Value
        Dim Vout As Single = nudVout.Value
        ' Duty is Vout/Vin, so a zero Vin gives Infinity.
        Dim Duty = Vout / Vin

        Dim Rsw_hs As Single = hsMosfet(Me.cboHsMosfet.SelectedIndex).Rds * 0.001
        Dim Rsw_ls As Single = lsMosfet(Me.cboLsMosfet.SelectedIndex).Rds * 0.001
        ' The switch resistance is the duty-weighted average of the high-side and low-side Rds,
        ' shared across phases. Example: duty 0.1, 4 mΩ and 1 mΩ, 2 phases gives (0.0004 + 0.0009)
        ' / 2 = 0.65 mΩ.
        Dim Rswt = (Duty * Rsw_hs + (1.0F - Duty) * Rsw_ls) / Npcb

        Dim Lout_ph = Lout / Npcb
        Dim Resr_ph = Rout / Npcb

        Dim Lsr = Lout
        Dim Rsr = Rout

        Dim fESR_CER = 24000000.0
        Dim fp = fESR_CER
        Dim f_cpo = 96000000.0
        Dim wp_cpo = 2 * PI * f_cpo
        Dim f_op = 10000000
        Dim wp_op = 2 * PI * f_op
        Dim ws_ri = 2 * PI * AvpBW * 1000
        Dim f2int As Double = 1000000
        Dim ws_int = 2 * PI * f2int
        Dim Po_LL As Double

        ' When the load line is disabled, Po_LL is 0 and Zoutt becomes 0. Vpwm_mon then reduces to
        ' Zo_ph, and the result reduces to Zo_ph / (1 + Zpcb·Fsw3Mult·Vpid·Vin).
        If loadlineEn = True Then
            Po_LL = loadline
        Else
            Po_LL = 0
        End If

        Dim Cpwm = 0.0000001
        ' Cpwm cancels out, so Rpwm works out algebraically to Resr_ph/Lout_ph, which is
        ' Rout/Lout.
        Dim ps_Zpwm = Lout_ph / (Resr_ph * Cpwm)

        Dim wp_ra As Double = 1 / (Lsr / Rsr)
        Dim Rpwm = 1.0 / (ps_Zpwm * Cpwm)
        Dim Gpwm = 2
        Dim Kvcc = 1016
        ' Tadc adds three delays: 10 cycles at f_cpo (about 104.2 ns), a 30 ns sample-hold, and
        ' half a period of fp (about 20.8 ns), roughly 155 ns in total.
        Dim fadc = 10 / f_cpo
        Dim tsh_cs = 0.00000003
        Dim tcalib = 1 / (2 * fp)
        Dim Tadc = fadc + tsh_cs + tcalib
        Dim Fm = 10000000
        Dim wp_pbw = 2 * PI * Fm
        Dim w4 = 2 * PI * lpf1
        Dim w5 = 2 * PI * lpf2

        Dim Zc_pcb1, Zlesr_pcb1, Zbank_pcb1, Zc_pcb2, Zlesr_pcb2, Zbank_pcb2 As New Complex
        Dim Zc_pcb3, Zlesr_pcb3, Zc_pcb4, Zlesr_pcb4 As New Complex
        Dim Zsr, Zpcb, Vpwm_mon, Zo_pcb, Zo_ph, Vpwm_mon_ol As New Complex
        Dim Zout, Zoutt, Vpid, Rs, M_Kpid_lin, H_lp1, H_lp2, Gs_lin As New Complex
        Dim GI_CPO, Gd_lin, Vo_load, Zout_sum, Gain As New Complex

        Dim Fsw3Mult As Complex

        Dim s As New Complex(0, w)
        ' Rs works out to fudgeKp + ki·fESR_CER/s + fudgeKd·s/fESR_CER, a PID term whose integral
        ' and derivative parts are scaled by the fixed 24 MHz rate.
        Dim Kidt As New Complex(1.0 / fESR_CER, 0)
        Dim Gi_int = Kidt / CDbl(ki)
        Dim Gd_int = Kidt * CDbl(fudgeKd)
        Dim Gain_int = 1 / (s * Gi_int)
        Dim DC_int = s * Gd_int
        Rs = fudgeKp + Gain_int + DC_int

        ' These are single-pole low-pass filters whose corners lpf1 and lpf2 are given in cycles
        ' per second and converted to radians here.
        H_lp1 = 1 / (1 + s / w4)
        H_lp2 = 1 / (1 + s / w5)

        ' Zsr is the per-phase series path: the averaged switch resistance plus the phase DCR, in
        ' series with the phase inductance.
        Zsr = New Complex(Rswt + Resr_ph, w * Lout_ph)

        ' An empty bank becomes a real 1e8 Ω impedance, so its parallel pairing below is
        ' effectively the other bank alone.
        If Bank_qcap <> 0 Then
            Zlesr_pcb1 = Esr_pcb1 + s * Esl_pcb1 + (1 / (s * Cpcb1))
        Else
            Zlesr_pcb1 = New Complex(100000000, 0)
        End If
        If Bank2_qcap <> 0 Then
            Zlesr_pcb2 = Esr_pcb2 + s * Esl_pcb2 + (1 / (s * Cpcb2))
        Else
            Zlesr_pcb2 = New Complex(100000000, 0)
        End If
        If Bank3_qcap <> 0 Then
            Zlesr_pcb3 = Esr_pcb3 + s * Esl_pcb3 + (1 / (s * Cpcb3))
        Else
            Zlesr_pcb3 = New Complex(100000000, 0)
        End If
        If Bank4_qcap <> 0 Then
            Zlesr_pcb4 = Esr_pcb4 + s * Esl_pcb4 + (1 / (s * Cpcb4))
        Else
            Zlesr_pcb4 = New Complex(100000000, 0)
        End If
        ' Banks 1 and 2 are combined in parallel, and so are banks 3 and 4. Zc_pcb3 is the board
        ' resistance and inductance lying between the two groups.
        Zbank_pcb1 = (Zlesr_pcb1 * Zlesr_pcb2) / (Zlesr_pcb1 + Zlesr_pcb2)
        Zbank_pcb2 = (Zlesr_pcb3 * Zlesr_pcb4) / (Zlesr_pcb3 + Zlesr_pcb4)
        Zc_pcb3 = New Complex(Resr_pcb, w * Lesr_pcb)
        Zpcb = Zbank_pcb1 * Zbank_pcb2 / ((Zc_pcb3 + Zbank_pcb2) * (Zsr + Zbank_pcb1) + Zsr * Zbank_pcb1)
        Zo_pcb = (Zbank_pcb1 + Zc_pcb3 + Zbank_pcb2) / (Zsr * (Zbank_pcb1 + Zc_pcb3 + Zbank_pcb2) + Zbank_pcb1 * (Zc_pcb3 + Zbank_pcb2))
        Zoutt = Po_LL * ((1 + s / wp_ra) / (1 + s / Rpwm)) * (ws_ri / (ws_ri + s))
        ' Seen from the output, Zo_ph is Zbank_pcb2 in parallel with (Zc_pcb3 in series with (Zsr
        ' ∥ Zbank_pcb1)), expanded into a single fraction. Zpcb uses the same denominator.
        Zo_ph = Zbank_pcb2 * (Zc_pcb3 * (Zsr + Zbank_pcb1) + Zsr * Zbank_pcb1) / ((Zbank_pcb2 + Zc_pcb3) * (Zsr + Zbank_pcb1) + Zsr * Zbank_pcb1)
        Zout = (1 - Zo_ph / Zbank_pcb2) * Zbank_pcb1 / (Zbank_pcb1 + Zsr)
        ' GI_CPO is e^(−jωTadc): a pure delay with unit magnitude and phase −w·Tadc radians.
        GI_CPO = New Complex(Cos(w * Tadc), -Sin(w * Tadc))
        Gd_lin = New Complex(1 / Vout, 0)
        M_Kpid_lin = wp_op / (wp_op + s)
        Gs_lin = wp_pbw / (wp_pbw + s)
        Fsw3Mult = New Complex(Fsw / f_cpo, 0)
        Vpid = Gpwm * Kvcc * GI_CPO * Gs_lin * M_Kpid_lin * H_lp1 * H_lp2 * Rs
        ' ZoutOL holds the passive network magnitude with no control terms, for comparison with
        ' ZoutGain.
        ZoutOL(index) = Complex.Abs(Zo_ph)
        If ZoutOL(index) > ZoutOLMax Then
            ZoutOLMax = ZoutOL(index)
        End If

        Vpwm_mon = (Zo_ph) + ((Zout * Zpcb * Fsw3Mult * Vpid * Zoutt) * Vin) + ((Zo_pcb * Fsw3Mult * Vpid * Zoutt * Vin) * Zo_ph)
        Vpwm_mon_ol = ((Zpcb * Fsw3Mult * Vpid) * Vin) + ((Zo_pcb * Fsw3Mult * Vpid * Zoutt) * Vin) + 1

        Zout_sum = ((Vpwm_mon) / (Vpwm_mon_ol))
        ZoutGain(index) = Complex.Abs(Zout_sum)

        If ZoutGain(index) > ZoutMax Then
            ZoutMax = ZoutGain(index)
        End If

    End Sub

#End Region

#Region " BODE PLOT "

    ''' <summary>
    ''' The grid must be drawn before the curves because DrawGridLines clears the surface to white.
    ''' </summary>
    Private Sub picBodePlot_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picBodePlot.Paint
        MyBase.OnPaint(e)
        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        DrawGridLines(e.Graphics)
        Me.DrawPhaseGainCurve(e.Graphics)
    End Sub

    ''' <summary>
    ''' Height − tpMargin is the bottom axis and btmMargin is the top edge, so tpMargin is the space
    ''' below the plot area and btmMargin the space above it.
    ''' </summary>
    Private Sub DrawGridLines(ByVal gBode As Graphics)

        Dim fMaxGain, fMaxPhase As Single
        Dim lftMargin As Single = 35
        Dim rtMargin As Single = 40
        Dim tpMargin As Single = 35
        Dim btmMargin As Single = 20
        Dim axisPen, axisPenLower, axisPenRed, pHertzPen, pGridPen As Pen
        Dim myDashValues() As Single = {3, 3}

        axisPen = New Pen(Color.DimGray, 1)
        axisPen.DashStyle = DashStyle.Custom
        axisPen.DashPattern = myDashValues

        axisPenRed = New Pen(Color.Red, 1)
        axisPenRed.DashStyle = DashStyle.Custom
        axisPenRed.DashPattern = myDashValues

        pHertzPen = New Pen(Color.DarkGray, 1)
        pGridPen = New Pen(Color.Gray, 1)
        axisPenLower = New Pen(Color.Black, 1)
        Dim YFont As Font = New Font("Arial", 8, FontStyle.Regular)
        Dim PhaseGainFont As Font = New Font("Arial", 8, FontStyle.Regular)
        Dim TitleFont As Font = New Font("Arial", 9, FontStyle.Bold)
        Dim i, j, X, y As Integer

        Dim sf As StringFormat = New StringFormat
        sf.Alignment = StringAlignment.Center
        sf.LineAlignment = StringAlignment.Center

        ' Clear the PictureBox.
        gBode.Clear(Color.White)

        'Decade Boundary
        gBode.DrawLine(axisPenLower, lftMargin, btmMargin, picBodePlot.Width - rtMargin, btmMargin)
        gBode.DrawLine(axisPenLower, lftMargin, picBodePlot.Height - tpMargin, picBodePlot.Width - rtMargin, picBodePlot.Height - tpMargin)

        gBode.DrawLine(axisPenLower, lftMargin, picBodePlot.Height - tpMargin, lftMargin, btmMargin)
        gBode.DrawLine(axisPenLower, picBodePlot.Width - rtMargin, btmMargin, picBodePlot.Width - rtMargin, picBodePlot.Height - tpMargin)

        ' fMaxGain is the plot height and fMaxPhase the plot width. CInt uses banker's rounding: a
        ' height of 300 gives 245 px, and 24.5 rounds to a VerticalInterval of 24.
        fMaxGain = picBodePlot.Height - (tpMargin + btmMargin)
        fMaxPhase = picBodePlot.Width - (lftMargin + rtMargin)
        Dim VerticalInterval = CInt(fMaxGain / 10)
        Dim AxisHInterval = CInt(fMaxPhase / 3)
        Dim tempY As Integer = CInt(picBodePlot.Height - tpMargin)

        ' Eleven labels run from −50 dB at the bottom to +50 dB at the top. Negative labels start
        ' 4 px further left to make room for the minus sign.
        For count = -5 To 5
            If count < 0 Then
                gBode.DrawString(count * 10, YFont, Brushes.Green, 13, tempY - 6)
            Else
                gBode.DrawString(count * 10, YFont, Brushes.Green, 17, tempY - 6)
            End If
            tempY = tempY - VerticalInterval
        Next


        'title
        gBode.DrawString("Bode Plot", TitleFont, Brushes.Black, lftMargin + CInt(fMaxPhase / 2) - 30, 3)
        'Y label (left) - Gain
        gBode.RotateTransform(270)
        ' Appending the translation after the rotation turns the text about the origin first and
        ' then moves it to the middle of the left edge. ResetTransform is needed so that later
        ' drawing is not rotated.
        gBode.TranslateTransform(9, btmMargin + (CInt(fMaxGain / 2)), Drawing2D.MatrixOrder.Append)
        gBode.DrawString("Gain (dB)", YFont, Brushes.Green, 0, 0, sf)
        gBode.ResetTransform()
        'Y label (right) - Phase
        gBode.RotateTransform(90)
        gBode.TranslateTransform(picBodePlot.Width - 10, btmMargin + CInt(fMaxGain / 2), Drawing2D.MatrixOrder.Append)
        gBode.DrawString("Phase (deg)", YFont, Brushes.Magenta, 0, 0, sf)
        gBode.ResetTransform()

        tempY = CInt(picBodePlot.Height - tpMargin)

        ' Phase labels step by 36° from −180 to 180, so they share the ten gain divisions.
        For count = -5 To 5

            '2nd Y axis gradations
            gBode.DrawString(count * 36, YFont, Brushes.Magenta, picBodePlot.Width - rtMargin + 3, tempY - 6)
            tempY = tempY - VerticalInterval
        Next

        'drawing decade major lines
        Dim curpos As Single = (fMaxPhase / 3)
        ' Only the two inner decade boundaries are drawn here; the outer ones are part of the box
        ' drawn earlier.
        X = CInt(lftMargin + curpos)

        For i = 0 To 1

            gBode.DrawLine(pGridPen, X, picBodePlot.Height - tpMargin, X, btmMargin)
            X = X + CInt(curpos)

        Next

        ' Minor lines sit at log10(j) of each decade width; for example, j = 2 falls at 0.301 of
        ' the decade.
        For i = 0 To 2

            Dim localX As Integer
            localX = CInt(lftMargin + CInt((curpos * i)))

            For j = 2 To 9

                X = localX + CInt((Math.Log10(j) * curpos))
                gBode.DrawLine(pHertzPen, X, picBodePlot.Height - tpMargin, X, btmMargin)

            Next

        Next

        ' tempY is reused here as the x position for the frequency labels 1K, 10K, 100K and 1M,
        ' one at each decade boundary.
        tempY = CInt(lftMargin - 6)
        y = CInt(picBodePlot.Height - tpMargin + 5)

        For i = 0 To 2 'decides the frequency scale

            gBode.DrawString((10 ^ i) & "K", YFont, Brushes.Black, tempY, y)
            tempY = tempY + (AxisHInterval - 3)

        Next

        gBode.DrawString("1M", YFont, Brushes.Black, tempY, y)
        gBode.DrawString("Freq (Hz)", PhaseGainFont, Brushes.Black, lftMargin + CInt(fMaxPhase / 2) - 20, y + 10)

        Dim point1 As Point
        Dim point2 As Point
        Dim point3, point4 As Point

        ' Nine dashed horizontal lines are drawn between the axes. The fifth is the middle line, 0
        ' dB and 0°, and is drawn in red.
        point1 = New Point(CInt(lftMargin + 3), CInt(picBodePlot.Height - tpMargin))
        point2 = New Point(CInt(picBodePlot.Width - rtMargin - 3), CInt(picBodePlot.Height - tpMargin))
        point3 = New Point(point1.X, point1.Y - VerticalInterval)
        point4 = New Point(point2.X, point1.Y - VerticalInterval)

        For i = 1 To 9
            If i = 5 Then
                gBode.DrawLine(axisPenRed, point3, point4)
            Else
                gBode.DrawLine(axisPen, point3, point4)
            End If
            point3.Y = point3.Y - VerticalInterval
            point4.Y = point4.Y - VerticalInterval
        Next

        ' Only objects created in this method are disposed; the Brushes members are shared and are
        ' left alone.
        axisPen.Dispose()
        axisPenLower.Dispose()
        axisPenRed.Dispose()
        pHertzPen.Dispose()
        pGridPen.Dispose()
        YFont.Dispose()
        PhaseGainFont.Dispose()
        TitleFont.Dispose()
        sf.Dispose()

    End Sub

    ''' <summary>
    ''' The x axis spans three decades with 90 samples each, at log10(1 + i/10) of the decade width,
    ''' which covers 1.0 to 9.9 times the decade start. bodeGain and bodePhase are read at indices 0
    ''' to 269.
    ''' </summary>
    Public Sub DrawPhaseGainCurve(ByVal gBode As Graphics)

        Dim myGraph, myGraph1 As GraphicsPath
        Dim bExecute As Boolean
        Dim myDashValues() As Single = {6, 2}
        Dim i, j, k, tadc As Integer
        Dim lftMargin As Single = 35
        Dim rtMargin As Single = 40
        Dim tpMargin As Single = 35
        Dim btmMargin As Single = 20

        Dim fMaxGain As Single = picBodePlot.Height - (btmMargin + tpMargin)
        Dim fMaxPhase As Single = picBodePlot.Width - (lftMargin + rtMargin)
        Dim unitPerDegreeY As Single = fMaxPhase / 270
        ' The array has 271 slots, but only indices 0 to 269 are filled.
        Dim point(270) As Integer
        Dim curpos As Single

        'decade boundary
        curpos = fMaxPhase / 3

        k = 0
        For j = 0 To 2

            tadc = CInt(lftMargin + Math.Round(curpos * j))
            point(k) = tadc
            k = k + 1

            For i = 1 To 89

                point(k) = CInt(tadc + Math.Round(Math.Log10(1 + i / 10) * curpos))
                k = k + 1

            Next

        Next

        Dim unitPerDbY = fMaxGain / 100
        Dim x1, x2, y1, y2 As Single

        x1 = point(0)
        x2 = point(1)

        ' Gain maps 100 dB onto the plot height with +50 dB at the top. For a 300 px height,
        ' unitPerDbY is 2.45, so 0 dB lands at 50·2.45 + 20 = 142.5.
        y1 = ((50 - bodeGain(0)) * unitPerDbY) + btmMargin
        y2 = ((50 - bodeGain(1)) * unitPerDbY) + btmMargin


        myGraph = New GraphicsPath()
        ' A segment is left out when either endpoint lies on or outside the top or bottom of the
        ' plot area.
        bExecute = (y1 > btmMargin And y2 > btmMargin And y1 < picBodePlot.Height - tpMargin And y2 < picBodePlot.Height - tpMargin)
        If bExecute Then myGraph.AddLine(x1, y1, x2, y2)

        ' The loop ends with i + 1 = 269, the last filled point.
        For i = 1 To 268 'creating a curve for all the 270 points

            x1 = point(i)
            x2 = point(i + 1)
            y1 = y2
            y2 = ((50 - bodeGain(i + 1)) * unitPerDbY) + btmMargin

            bExecute = (y1 > btmMargin And y2 > btmMargin And y1 < picBodePlot.Height - tpMargin And y2 < picBodePlot.Height - tpMargin)
            If bExecute Then myGraph.AddLine(x1, y1, x2, y2)

        Next

        Using greenPen As New Pen(Color.Green, 2)
            gBode.DrawPath(greenPen, myGraph)
        End Using
        myGraph.Dispose()

        ' Phase maps 360° onto the same height with +180° at the top.
        unitPerDegreeY = fMaxGain / 360
        x1 = point(0)
        x2 = point(1)

        y1 = ((180 - bodePhase(0)) * unitPerDegreeY) + btmMargin
        y2 = ((180 - bodePhase(1)) * unitPerDegreeY) + btmMargin

        myGraph1 = New GraphicsPath()
        ' For phase, only the top edge is checked before a segment is added.
        If y1 > btmMargin And y2 > btmMargin Then myGraph1.AddLine(x1, y1, x2, y2)

        For i = 1 To 268 'creating a curve for all the 270 points

            x1 = point(i)
            x2 = point(i + 1)
            y1 = y2
            y2 = ((180 - bodePhase(i + 1)) * unitPerDegreeY) + btmMargin
            If y1 > btmMargin And y2 > btmMargin Then myGraph1.AddLine(x1, y1, x2, y2)

        Next

        ' The 6-on, 2-off dash pattern sets the phase curve apart from the solid green gain curve.
        Using magentaPen As New Pen(Color.Magenta, 2) With {.DashStyle = DashStyle.Custom, .DashPattern = myDashValues}
            gBode.DrawPath(magentaPen, myGraph1)
        End Using
        myGraph1.Dispose()

    End Sub

#End Region

End Class
