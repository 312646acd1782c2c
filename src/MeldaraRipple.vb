''' <summary>
''' Computes a voltage-regulator design's transient and ripple figures from the form's numeric
''' inputs and writes each figure to a label. Everything happens in one click handler, in four
''' sections that run in order and share local variables. The first section steps time in a loop to
''' find the worst output excursion after a load step. The second simulates one switching period of
''' inductor current to get output ripple, and sets D and Il_avg. The third applies a closed-form
''' inductor ripple formula. The fourth uses D and Il_avg to search load currents for the largest
''' input-capacitor RMS current.
''' </summary>
Public Class MeldaraRipple
    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click

        Dim Cout As Double
        Dim Cin As Double
        Dim ESR As Double
        Dim ESL As Double
        Dim L As Double
        Dim L_sat As Double
        Dim Ls As Double
        Dim T As Double
        Dim ts As Double
        Dim Tsw As Double
        Dim I As Integer
        Dim V_load As Double
        Dim deltaV As Double
        Dim ts_D As Double
        Dim I_load As Double
        Dim lls As Single
        Dim ESR_Vout As Double
        Dim ESL_Vout As Double
        Dim Vout_max As Double
        Dim Vout_min As Double
        Dim t_on As Single
        Dim D As Double
        Dim IL_ripple_pp As Double
        Dim IL_ripple_ipk As Double
        Dim Il_avg As Double
        Dim t_35 As Double

        Dim A As Double
        Dim F As Double
        Dim N As Double
        Dim M As Double
        Dim X As Double
        Dim C As Double
        Dim Y As Double
        Dim Z As Double
        Dim P As Double
        Dim Q As Double
        Dim SummX As Double
        Dim Irms As Double
        Dim FinalIrms As Double

        ' Inputs are scaled to SI units: microfarads, milliohms and picohenries; nanohenries are
        ' divided by the phase count to give the phases' combined inductance.
        Cout = RPLnudCapOutside.Value * 0.000001
        Cin = RPLnudCapInside.Value * 0.000001
        ESR = RPLnudESR.Value * 0.001
        ESL = RPLnudESL.Value * 0.000000000001
        L = (RPLnudInductor.Value * 0.000000001) / RPLnudNphase.Value

        ' Ls is a slew rate of 1 A per nanosecond, so a 100 A step gives t_35 = 100 / 1e9 = 100 ns
        ' of rise time.
        Ls = 1000000000
        t_35 = RPLnudLoadStep.Value / Ls
        T = 0.001
        Vout_min = 0.0
        ' T starts nonzero only so the loop is entered. Time advances 10 ns per pass, and the loop
        ' ends once T reaches zero.
        While (T > 0)
            I += 1
            ts = I * 0.00000001
            If (ts < t_35) Then
                T = Ls * ts
            Else
                ' After the rise, the current falls at Vout/L and reaches zero at L·step/Vout past
                ' t_35.
                If (ts < (((L * RPLnudLoadStep.Value) / RPLnudVout.Value) + t_35)) Then
                    T = RPLnudLoadStep.Value - (RPLnudVout.Value * (ts - t_35)) / L
                Else
                    T = 0
                End If
            End If

            If (ts < t_35) Then
                ts_D = RPLnudLoadStep.Value - (Ls * ts)
            Else
                ts_D = 0.0
            End If

            V_load = (T * ts) / (Cin + Cout)
            ESR_Vout = ESR * T
            ESL_Vout = (ESL * T) / ts
            deltaV = V_load + ESR_Vout + ESL_Vout

            Vout_max = RPLnudVout.Value - (ts_D * RPLnudLoadLine.Value * 0.001) + deltaV
            ' Despite its name, Vout_min keeps the largest Vout_max seen.
            If (Vout_max > Vout_min) Then
                Vout_min = Vout_max
            End If

        End While

        ' For a 100 A step and a load line of 0.5, this gives 100 × 0.5 + 50 = 100.
        lls = RPLnudLoadStep.Value * RPLnudLoadLine.Value + 50

        lbl1CapVosSpec.Text = "Vos Spec " & Format(lls, "##0.0") & " mV"
        lbl1CapVos.Text = Format((Vout_min - RPLnudVout.Value) * 1000.0, "##0.0") & " mV"
        '------End-----------------------------------------------------
        'Vripple p-p
        L = RPLnudInductor.Value * 0.000000001

        ' Fsw is in kHz, so 500 gives Tsw = 2 µs. The peak ripple carries a 1.1 factor.
        Tsw = 0.001 / RPLnudFsw.Value
        D = RPLnudVout.Value / RPLnudVin.Value
        t_on = Tsw * D
        IL_ripple_ipk = (RPLnudVin.Value - RPLnudVout.Value) * t_on * 1.1 / L
        Vout_max = 0.0
        Vout_min = 0.0
        I = 0
        ts = 0
        While (ts < Tsw)
            ts = I * 0.000000005
            If (ts <= t_on) Then
                IL_ripple_pp = -IL_ripple_ipk * 0.5 + ((RPLnudVin.Value - RPLnudVout.Value) * ts) / L
                ' Il_avg keeps the last on-time sample, about 0.41 × IL_ripple_ipk, and the
                ' input-capacitor section reuses it.
                Il_avg = IL_ripple_pp
            Else
                IL_ripple_pp = IL_ripple_ipk * 0.5 - (RPLnudVout.Value * (ts - t_on)) / L
            End If

            deltaV = 0.0
            deltaV = Math.Round(deltaV, 1)
            ESR_Vout = ESR * IL_ripple_pp
            V_load = ((IL_ripple_pp * ts) / Cout) + ESR_Vout + deltaV
            If (V_load > Vout_max) Then
                Vout_max = V_load
            End If
            If (V_load < Vout_min) Then
                Vout_min = V_load
            End If
            I += 1
        End While

        ' The simulated peak-to-peak value is divided by the phase count.
        lbl1CapVoutRipple.Text = Format((((Vout_max - Vout_min) * 1000.0) / RPLnudNphase.Value), "##0.0") & " mV"
        '----------------------- end Vout ripple p-p--------------------------------------------------------------

        'Inductor Ripple
        L_sat = RPLnudIsat.Value * 0.000000001
        ' RPLnudIsat is read as an inductance in nH, and Fsw is converted from kHz to Hz.
        IL_ripple_pp = ((1 - RPLnudVout.Value / RPLnudVin.Value) * RPLnudVout.Value) / (RPLnudFsw.Value * 1000 * L_sat)
        lbl1CapIindRipple.Text = Format(IL_ripple_pp, "##0.0") & " A"
        lbl1CapIindPeak.Text = Format(IL_ripple_pp / 2.0 + RPLnudIoutMax.Value / RPLnudNphase.Value, "##0.0") & " A"

        ''''''''''   Ripple Input Capacitance    '''''''''''''''''''''''
        I_load = RPLnudVout.Value
        ts = RPLnudFsw.Value * 1000.0
        N = RPLnudNphase.Value
        ' With N = 4 and D = 0.3, M = 1.
        M = Math.Floor(RPLnudNphase.Value * D)


        X = (RPLnudIoutMax.Value / RPLnudNphase.Value) + Il_avg / 2.0
        C = (RPLnudIoutMax.Value / RPLnudNphase.Value) - Il_avg / 2.0
        Y = (X ^ 2 + X * C + C ^ 2) / 3.0


        'idc at worst-case D(k), for a particular M
        FinalIrms = 0.0
        For I = 1 To RPLnudIoutMax.Value

            A = D - (M / N)
            F = (M + 1) / N - D

            Z = (N / (12.0 * D ^ 2)) * (((I_load * (1 - D)) / (L * ts * I)) ^ 2)
            P = ((M + 1) ^ 2) * ((D - (M / N)) ^ 3)
            Q = ((M) ^ 2) * (((M + 1) / N) - D) ^ 3
            SummX = (A * F) + Z * (P + Q)
            SummX = Math.Sqrt(SummX)

            Irms = I * Math.Sqrt((A * F) + Z * (P + Q))

            If (Irms > FinalIrms) Then
                FinalIrms = Irms
            End If
        Next

        lbl1CapIinRipple.Text = Format(FinalIrms, "##0.0") & " A"


    End Sub
End Class
