Imports System.Math
Imports System.Numerics
''' <summary>
''' Bode plot and PID / pole-zero translation of the Meldara PID panel (also used by SalemPIDUC).
''' The loop-gain model and the code conversions are shared with the Katahdin PID form, whose
''' controller has the same 6-bit Kp/Ki/Kd and 4-bit pole codes.
''' </summary>
Partial Public Class MeldaraPIDUC

    ''' <summary>
    ''' Open-loop gain model of a multiphase buck with this PID (the model of the sibling Baxter
    ''' panel): inductor and DCR per phase, four output capacitor banks, board parasitics, MOSFET
    ''' resistance, PID gains, the two low-pass poles, loadline with its AVP bandwidth and Fsw.
    ''' </summary>
    Friend Class LoopModel
        Public Lph, Rdc As Single
        Public Phases As Integer
        Public Cap(3), Esr(3), Esl(3), Qty(3) As Single
        Public Rpcb, Lpcb, Vin, Vout, Rhs, Rls As Single
        Public Kp, Ki, Kd, Lpf1, Lpf2 As Single
        Public P2 As Double = 10000000
        Public AvpBW, Loadline, Fsw As Single

        ''' <summary>
        ''' Reads the bank, board, Vin/Vout and MOSFET controls of a PID panel (values as entered:
        ''' uF, mOhm, pH, mOhm, pH, V) and the MOSFET Rds in mOhm.
        ''' </summary>
        Public Sub New(ByVal banks(,) As NumericUpDown, ByVal rpcbCtl As NumericUpDown, ByVal lpcbCtl As NumericUpDown, ByVal vinCtl As NumericUpDown, ByVal voutCtl As NumericUpDown, ByVal rhsMilliOhm As Single, ByVal rlsMilliOhm As Single)
            For b As Integer = 0 To 3
                Qty(b) = banks(b, 3).Value
                If Qty(b) = 0 Then
                    Cap(b) = 0.0000000001
                Else
                    Cap(b) = banks(b, 0).Value * 0.000001 * Qty(b)
                    Esr(b) = banks(b, 1).Value * 0.001 / Qty(b)
                    Esl(b) = banks(b, 2).Value * 0.000000000001 / Qty(b)
                End If
            Next
            Rpcb = rpcbCtl.Value * 0.001
            Lpcb = lpcbCtl.Value * 0.000000000001
            Vin = vinCtl.Value
            Vout = voutCtl.Value
            Rhs = rhsMilliOhm * 0.001
            Rls = rlsMilliOhm * 0.001
        End Sub

        ''' <summary>
        ''' Open-loop phase (shifted by 180) and gain in dB at w rad/s.
        ''' </summary>
        Public Function Bode(ByVal w As Single) As stBode
            Dim Rs As New Complex(0, w)
            Dim D As Single = Vout / Vin
            Dim Ramp As Single = (D * Rhs + (1 - D) * Rls) / Phases
            Dim Lph1 As Single = Lph / Phases
            Dim Rdc1 As Single = Rdc / Phases
            Dim cs2 As Double = 24000000
            Dim FswTypDniHz As Double = 96000000
            Dim Kwc_ As Double = 2 * PI * 10000000
            Dim KAVP_ As Double = 2 * PI * AvpBW * 1000
            Dim R1 As Double = 0.0000001
            Dim wzescx As Double = 1 / (Lph / Rdc)
            Dim wPesrx As Double = 1 / ((Lph1 / (Rdc1 * R1)) * R1)
            Dim deltipee As Double = 10 / 96000000 + 0.00000003 + 1 / (2 * 24000000)
            Dim P2_ As Double = 2 * PI * P2
            ' PID: Kp + Ki*cs2/s + s*Kd/cs2, then the two low-pass poles.
            Dim x As Complex = Kp + 1 / (Rs * (New Complex(1 / cs2, 0) / Ki)) + Rs * (New Complex(1 / cs2, 0) * Kd)
            Dim x1 As Complex = 1 / (1 + (Rs / (2 * PI * Lpf1)))
            ' A second pole at or below 1 Hz stands for a bypassed pole.
            Dim x2 As Complex = If(Lpf2 <= 1, Complex.One, 1 / (1 + (Rs / (2 * PI * Lpf2))))
            Dim Rhc As New Complex(Ramp + Rdc1, w * Lph1)
            Dim H(3) As Complex
            For b As Integer = 0 To 3
                If Qty(b) <> 0 Then
                    H(b) = Esr(b) + (Rs * Esl(b)) + (1 / (Rs * Cap(b)))
                Else
                    H(b) = New Complex(100000000, 0)
                End If
            Next
            Dim Z1 As Complex = H(0) * H(1) / (H(0) + H(1)) ' Bulk + backup
            Dim Z2 As Complex = H(2) * H(3) / (H(2) + H(3))
            Dim Znet As New Complex(Rpcb, w * Lpcb)
            Dim Zload As Complex = Z1 * Z2 / ((Znet + Z2) * (Rhc + Z1) + Rhc * Z1)
            Dim Zopen As Complex = (Z1 + Znet + Z2) / (Rhc * (Z1 + Znet + Z2) + Z1 * (Znet + Z2))
            Dim Ft As Complex = Loadline * ((1 + Rs / wzescx) / (1 + Rs / wPesrx)) * (KAVP_ / (KAVP_ + Rs))
            Dim delmidelx As New Complex(Cos(w * deltipee), -Sin(w * deltipee))
            Dim Dwc As Complex = Kwc_ / (Kwc_ + Rs)
            Dim P2ByFswTyphz As Complex = P2_ / (P2_ + Rs)
            Dim CompFb As New Complex(Fsw / FswTypDniHz, 0)
            Dim Lpfgain As Complex = (2 * 1016) * delmidelx * P2ByFswTyphz * Dwc * x1 * x2 * x
            Dim Fv As Complex = Lpfgain * CompFb * Vin * Zload / (1 + Lpfgain * CompFb * Vin * Zopen * Ft)
            Dim result As stBode
            result.Phase = CSng((180 / PI) * Atan2(Fv.Imaginary, Fv.Real))
            If result.Phase <= 0 And result.Phase >= -360 Then
                result.Phase += 180
            Else
                result.Phase -= 180
            End If
            result.Gain = CSng(20 * Log10(Complex.Abs(Fv)))
            Return result
        End Function

        ''' <summary>
        ''' The 271 plot frequencies in rad/s: three decades from 1 kHz, 90 linear steps each, and
        ''' 1 MHz last.
        ''' </summary>
        Public Shared Function Frequencies() As Single()
            Dim w(270) As Single
            Dim n As Integer = 0
            For k As Integer = 0 To 2
                For i As Integer = 0 To 89
                    w(n) = CSng(((1000 * (10 ^ k)) + (100 * (10 ^ k) * i)) * 2 * PI)
                    n += 1
                Next
            Next
            w(270) = CSng(1000000 * 2 * PI)
            Return w
        End Function

        ''' <summary>
        ''' Fills gain and phase at the plot frequencies. The first 0 dB crossing gives the
        ''' crossover (Hz) and phase margin; the first phase sign change gives the gain margin.
        ''' Values not found are left as they were.
        ''' </summary>
        Public Sub Sweep(ByVal gain() As Single, ByVal phase() As Single, ByRef crossoverFreq As Single, ByRef phaseMargin As Single, ByRef gainMargin As Single)
            Dim w() As Single = Frequencies()
            Dim gainSign As Single = 1
            Dim phaseSign As Single = 1
            Dim doneGm As Boolean = False
            Dim crossed As Boolean = False
            For i As Integer = 0 To 270
                Dim point As stBode = Bode(w(i))
                phase(i) = point.Phase
                gain(i) = point.Gain
                If gain(i) * gainSign < 0 And i > 0 And Not crossed Then
                    Dim wc As Single = FindSignChange(w(i - 1), w(i), True)
                    crossoverFreq = CSng(wc / (2 * PI))
                    phaseMargin = Bode(wc).Phase
                    crossed = True
                End If
                gainSign = gain(i)
                If phase(i) * phaseSign < 0 And Not doneGm And i > 0 Then
                    gainMargin = -Bode(FindSignChange(w(i - 1), w(i), False)).Gain
                    doneGm = True
                End If
                phaseSign = phase(i)
            Next
        End Sub

        ''' <summary>
        ''' Scans [wLower, wUpper] in tenths and returns the first point where gain (or phase)
        ''' changes sign, or wUpper.
        ''' </summary>
        Private Function FindSignChange(ByVal wLower As Single, ByVal wUpper As Single, ByVal ofGain As Boolean) As Single
            Dim freqStep As Single = (wUpper - wLower) * 0.1F
            Dim sign As Single = 1
            Dim freq As Single = wLower - freqStep
            For i As Integer = 0 To 10
                freq += freqStep
                Dim point As stBode = Bode(freq)
                Dim value As Single = If(ofGain, point.Gain, point.Phase)
                If value * sign < 0 Then Exit For
                sign = value
            Next
            Return freq
        End Function
    End Class

#Region "Code conversions shared with the Katahdin PID"
    ''' <summary>
    ''' Value of a PID code: (4 + mantissa) * 2^(exponent - offset), exponent the bits above the
    ''' low two.
    ''' </summary>
    Friend Shared Function CodeValue(ByVal code As Integer, ByVal offset As Integer) As Double
        Return (4 + code Mod 4) * 2 ^ (code \ 4 - offset)
    End Function

    ''' <summary>
    ''' Low-pass pole in Hz of a pole code for the given filter clock (24 MHz pole 1, 12 MHz pole 2).
    ''' </summary>
    Friend Shared Function PoleFrequency(ByVal code As Integer, ByVal clock As Double) As Double
        Dim ni As Double = CodeValue(code, 8)
        Return ni * clock / (PI * (4 - 4 * ni - ni ^ 2) ^ 0.5)
    End Function

    ''' <summary>
    ''' The code from 0 to maxCode whose value is nearest target (codes without a value are skipped).
    ''' </summary>
    Friend Shared Function NearestCode(ByVal value As Func(Of Integer, Double), ByVal target As Double, ByVal maxCode As Integer) As Integer
        Dim best As Integer = 0
        For code As Integer = 1 To maxCode
            If Abs(value(code) - target) < Abs(value(best) - target) Then best = code
        Next
        Return best
    End Function

    ''' <summary>
    ''' Ki and Kd values giving a controller of gain kp with zeros at zero1 and zero2 kHz:
    ''' Kp + Ki*24e6/s + s*Kd/24e6 = Kd/24e6 (s + w1)(s + w2) / s.
    ''' </summary>
    Friend Shared Function KiKdForZeros(ByVal kp As Double, ByVal zero1kHz As Double, ByVal zero2kHz As Double) As Double()
        Dim w1 As Double = 2 * PI * zero1kHz * 1000
        Dim w2 As Double = 2 * PI * zero2kHz * 1000
        Return {kp * w1 * w2 / (w1 + w2) / 24000000, kp / (w1 + w2) * 24000000}
    End Function

    ''' <summary>
    ''' The zeros in kHz of the controller Kp + Ki*24e6/s + s*Kd/24e6; complex zeros give their
    ''' magnitude twice.
    ''' </summary>
    Friend Shared Function ZerosOf(ByVal kp As Double, ByVal ki As Double, ByVal kd As Double) As Double()
        Dim a As Double = kd / 24000000
        Dim c As Double = ki * 24000000
        Dim disc As Double = kp * kp - 4 * a * c
        If disc < 0 Then
            Dim magnitude As Double = Sqrt(c / a) / (2 * PI * 1000)
            Return {magnitude, magnitude}
        End If
        Return {(kp - Sqrt(disc)) / (2 * a) / (2 * PI * 1000), (kp + Sqrt(disc)) / (2 * a) / (2 * PI * 1000)}
    End Function
#End Region

    ''' <summary>
    ''' Help item of the capacitor-bank inputs' context menu.
    ''' </summary>
    Friend WithEvents cmsHelp As New ToolStripMenuItem("Help")

    Private Sub MeldaraPIDUC_HelpMenu(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim cms As New ContextMenuStrip
        cms.Items.Add(cmsHelp)
        For Each bank As NumericUpDown In {nudBank1Cap, nudBank2Cap, nudBank3Cap, nudBank4Cap}
            bank.ContextMenuStrip = cms
        Next
    End Sub

    Private Function Model() As LoopModel
        Dim m As New LoopModel({{nudBank1Cap, nudBank1ESR, nudBank1ESL, nudBank1Quantity}, {nudBank2Cap, nudBank2ESR, nudBank2ESL, nudBank2Quantity},
                                {nudBank3Cap, nudBank3ESR, nudBank3ESL, nudBank3Quantity}, {nudBank4Cap, nudBank4ESR, nudBank4ESL, nudBank4Quantity}},
                               nudRpcb, nudLpcb, nudVin, nudVout, hsMosfet(Math.Max(cboHsMosfet.SelectedIndex, 0)).Rds, lsMosfet(Math.Max(cboLsMosfet.SelectedIndex, 0)).Rds)
        m.Lph = L
        m.Rdc = DCR
        m.Phases = Math.Max(numberOfPhases, 1)
        m.Kp = Kp
        m.Ki = ki
        m.Kd = Kd
        m.Lpf1 = lpf1
        m.Lpf2 = lpf2
        m.AvpBW = AvpBW
        m.Loadline = If(loadlineEn, loadline, 0)
        m.Fsw = Fsw
        Return m
    End Function

    ''' <summary>
    ''' Fills the Bode and output-impedance arrays for the current settings.
    ''' </summary>
    Private Sub CalculateBodePhaseGain()
        CalculateKp()
        CalculateKi()
        CalculateKd()
        CalculateKpole1()
        CalculateKpole2()
        Dim w() As Single = LoopModel.Frequencies()
        ZoutMax = 0
        ZoutOLMax = 0
        For i As Integer = 0 To 270
            CalculateZout(i, w(i))
        Next
        bodeCrossoverFreq = 0
        Model.Sweep(bodeGain, bodePhase, bodeCrossoverFreq, bodePhaseMargin, bodeGainMargin)
        If bodeCrossoverFreq = 0 Then bodeCrossoverFreq = -1
    End Sub

    Private Sub btnBodePlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBodePlot.Click
        bodeCrossoverFreq = -1
        bodePhaseMargin = -1
        bodeGainMargin = -1
        CalculateBodePhaseGain()
        picBodePlot.Invalidate()
        txtCrossOverFreq.Text = If(bodeCrossoverFreq = -1, "---", Format(Abs(bodeCrossoverFreq / 1000), "##0.0"))
        txtPhaseMargin.Text = If(bodePhaseMargin = -1, "N/A", Format(bodePhaseMargin, "##0.0"))
        txtGainMargin.Text = If(bodeGainMargin = -1, "N/A", Format(bodeGainMargin, "##0.0"))
    End Sub

#Region "Translate between PID and Equivalent Pole/Zero"
    Private Function PoleZero2Ki() As Integer
        Dim target As Double = KiKdForZeros(CodeValue(PoleZero2Kp(), 12), nudZero1.Value, nudZero2.Value)(0)
        Return NearestCode(Function(code) CodeValue(code, 22), target, 63)
    End Function

    Private Function PoleZero2Kd() As Integer
        Dim target As Double = KiKdForZeros(CodeValue(PoleZero2Kp(), 12), nudZero1.Value, nudZero2.Value)(1)
        Return NearestCode(Function(code) CodeValue(code, 9), target, 63)
    End Function

    Private Function PoleZero2Kpole1() As Integer
        Return NearestCode(Function(code) PoleFrequency(code, 24000000), nudPole1.Value * 1000, 22)
    End Function

    Private Function PoleZero2Kpole2() As Integer
        Return NearestCode(Function(code) PoleFrequency(code, 12000000), nudPole2.Value * 1000, 22)
    End Function

    ''' <summary>
    ''' Register code of an effective Kp code: the inverse of ModifyKp.
    ''' </summary>
    Private Function ScaleUpKp(ByVal value As Integer) As Integer
        Return Math.Min(value + 63 - ModifyKp(63, numberOfPhases), 63)
    End Function

    ''' <summary>
    ''' Register code of an effective Kd code: the inverse of ModifyKd.
    ''' </summary>
    Private Function ScaleUpKd(ByVal value As Integer) As Integer
        Return Math.Min(value + 63 - ModifyKd(63, numberOfPhases), 63)
    End Function

    ''' <summary>
    ''' Register code of an effective pole code: the inverse of ModifyKpoles.
    ''' </summary>
    Private Function ScaleDownKpole(ByVal value As Integer) As Integer
        Return Math.Max(value - ModifyKpoles(0, numberOfPhases), 0)
    End Function

    Private Sub Pid2Gain()
        CalculateKp()
        SetValue(nudPoleZeroGain, 20 * Log10(Kp))
    End Sub

    Private Sub Pid2Zero()
        CalculateKp()
        CalculateKi()
        CalculateKd()
        Dim zeros() As Double = ZerosOf(Kp, ki, Kd)
        SetValue(nudZero1, zeros(0))
        SetValue(nudZero2, zeros(1))
    End Sub

    Private Sub Pid2Pole1()
        CalculateKpole1()
        SetValue(nudPole1, lpf1 / 1000)
    End Sub

    Private Sub Pid2Pole2()
        CalculateKpole2()
        SetValue(nudPole2, lpf2 / 1000)
    End Sub
#End Region

End Class
