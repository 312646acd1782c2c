''' <summary>
''' Estimates, on a button click, output and input figures for a multiphase converter driven by a
''' duty ratio of Vout/Vin. It first steps through a load-current transient in 10 ns steps and shows
''' the worst output rise against a load-line spec. It then steps through one switching period in 5
''' ns steps, tracing a triangular inductor current to find output ripple, and computes inductor
''' ripple and peak current. Finally it searches integer load currents for the largest input RMS
''' ripple current. Every input comes from the numeric controls, and every result is written to
''' labels.
''' </summary>
Public Class BaxterRipple

    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click

        Dim CapOutside, CapInside As Double
        Dim CapESR, CapESL As Double
        Dim InductorValue As Double
        Dim vout_max As Double
        Dim vout_min As Double
        Dim Vcap_temp As Double
        Dim vout_min_temp As Double
        Dim vin_temp As Double
        Dim vout_temp As Double
        Dim ILpeaktemp As Double
        '' Capacitor component
        CapOutside = CDbl(RPLnudCapOutside.Value) * 0.000001
        CapInside = CDbl(RPLnudCapInside.Value) * 0.000001
        CapESR = CDbl(RPLnudESR.Value) * 0.001
        CapESL = CDbl(RPLnudESL.Value) * 0.000000000001
        ''	Inductors
        InductorValue = CDbl(RPLnudInductor.Value) * 0.000000001 / CDbl(RPLnudNphase.Value)

        '	Load Transient
        Dim LoadRise As Double
        Dim LoadStep As Double
        Dim LoadSlew As Double
        ' The load ramps at a fixed 1e9 A/s, so a 100 A step gives LoadRise = 100 ns, or ten 10 ns
        ' steps.
        LoadSlew = 1000000000
        LoadStep = CDbl(RPLnudLoadStep.Value)
        LoadRise = LoadStep / LoadSlew
        Dim t As Double
        vout_min_temp = 0
        Dim i As Integer
        Dim vin As Double
        i = 0
        ' Seeded above zero so the While loop runs at least once; it stops the first time vin is
        ' zero or negative.
        vin = 0.001
        Dim iload_temp As Double
        Dim vopen As Double
        Dim ta As Double

        While vin > 0
            i = i + 1
            ' Time starts at 10 ns, not zero, so the ESL term's division by t is never a division
            ' by zero.
            t = i * 0.00000001
            If (t < LoadRise) Then
                vin = LoadSlew * t
            ElseIf (t < (InductorValue * CDbl(RPLnudLoadStep.Value) / CDbl(RPLnudVout.Value) + LoadRise)) Then
                ' After the ramp, the current falls at Vout over the inductance divided by the
                ' phase count until it reaches zero.
                vin = CDbl(RPLnudLoadStep.Value) - CDbl(RPLnudVout.Value) * (t - LoadRise) / InductorValue
            Else
                vin = 0
            End If
            If (t < LoadRise) Then
                iload_temp = CDbl(RPLnudLoadStep.Value) - LoadSlew * t
            Else
                iload_temp = 0
            End If
            ta = vin * t / (CapOutside + CapInside)

            ' The capacitor voltage is the charge term vin*t/C plus the ESR and ESL drops for the
            ' same current.
            Vcap_temp = ta + CapESR * vin + CapESL * vin / t
            vopen = CDbl(RPLnudVout.Value) - iload_temp * CDbl(RPLnudLoadLine.Value) * 0.001 + Vcap_temp
            ' Keeps the largest vopen seen; it is reported as millivolts above Vout.
            If vopen > vout_min_temp Then
                vout_min_temp = vopen
            End If
        End While

        Dim vos_spec As Single
        ' The spec is the step times the load line, plus a fixed 50 mV.
        vos_spec = CSng(RPLnudLoadStep.Value * RPLnudLoadLine.Value + 50)
        lbl1CapVosSpec.Text = "Vos Spec " + Format(vos_spec, "##0.0") + " mV"
        lbl1CapVos.Text = Format((vout_min_temp - CDbl(RPLnudVout.Value)) * 1000, "##0.0") + " mV"

        '' Ripple Current
        Dim Lvalue As Double
        Dim TS0 As Double
        Dim gamma0 As Double
        Dim ton As Single
        Dim vinpp As Double
        Dim cp As Double
        Dim djt As Double
        Dim dj As Integer
        Lvalue = CDbl(RPLnudInductor.Value) * 0.000000001
        ' Fsw is in kHz, so 500 gives 0.001/500 = 2 µs; gamma0 is the duty ratio Vout/Vin.
        TS0 = 0.001 / CDbl(RPLnudFsw.Value)
        gamma0 = CDbl(RPLnudVout.Value / RPLnudVin.Value)
        ton = CSng(TS0 * gamma0)
        ' Peak-to-peak inductor current over the on-time, with a 10% margin.
        vinpp = CSng(RPLnudVin.Value - RPLnudVout.Value) * ton * 1.1 / Lvalue
        vout_max = 0
        vout_min = 0
        dj = 0
        djt = 0
        ' djt is computed before it is compared, so the last sample may land at or just past TS0.
        While djt < TS0
            djt = dj * 0.000000005
            If djt <= ton Then
                ' Rises from -vinpp/2 at (Vin-Vout)/L; ILpeaktemp keeps the last on-time sample,
                ' which later offsets mfp and io_max.
                cp = (-0.5 * vinpp) + CDbl(RPLnudVin.Value - RPLnudVout.Value) * djt / Lvalue
                ILpeaktemp = cp
            Else
                cp = (0.5 * vinpp) - CDbl(RPLnudVout.Value) * (djt - ton) / Lvalue
            End If
            vin_temp = 0
            vin_temp = Math.Round(vin_temp, 1)
            ' vin_temp is always zero here, so each sample is only the charge term plus the ESR
            ' term.
            vout_temp = cp * djt / CapOutside + CapESR * cp + vin_temp

            If vout_temp > vout_max Then
                vout_max = vout_temp
            End If
            ' Both extremes start at zero, so the reported span always includes zero.
            If vout_temp < vout_min Then
                vout_min = vout_temp
            End If
            dj = dj + 1
        End While

        lbl1CapVoutRipple.Text = Format(((vout_max - vout_min) * 1000) / CDbl(RPLnudNphase.Value), "##0.0") + " mV"
        Dim ILate As Double
        Dim ILater As Double
        ILate = CDbl(RPLnudIsat.Value) * 0.000000001
        ' Example: Vin 12, Vout 1.2, 500 kHz, 100 nH gives 0.9*1.2/(500000*1e-7) = 21.6 A.
        ILater = CDbl((1 - RPLnudVout.Value / RPLnudVin.Value) * RPLnudVout.Value) / (CDbl(RPLnudFsw.Value * 1000) * ILate)
        lbl1CapIindRipple.Text = Format(ILater, "##0.0") + " A"
        lbl1CapIindPeak.Text = Format(ILater / 2 + CDbl(RPLnudIoutMax.Value / RPLnudNphase.Value), "##0.0") + " A"

        'DP values
        Dim vout As Double
        Dim Fsw As Double
        Dim N As Double
        Dim p As Double
        Dim mfp As Double
        Dim io_max As Double
        Dim TL As Double
        Dim ITMS As Double
        Dim duty_a As Double
        Dim duty_b As Double
        Dim kripple As Double
        Dim term_a As Double
        Dim term_b As Double
        Dim Irms_temp As Double
        Dim Ip As Double

        '### Input RMS ######
        vout = CDbl(RPLnudVout.Value)

        Fsw = CDbl(RPLnudFsw.Value * 1000)

        N = CDbl(RPLnudNphase.Value)
        ' Example: N = 4 and gamma0 = 0.1 give p = 0, duty_a = 0.1 and duty_b = 0.15.
        p = Math.Floor(CDbl(RPLnudNphase.Value) * gamma0)
        mfp = CDbl(RPLnudIoutMax.Value / RPLnudNphase.Value) + ILpeaktemp / 2
        io_max = CDbl(RPLnudIoutMax.Value / RPLnudNphase.Value) - ILpeaktemp / 2
        TL = (mfp ^ 2 + mfp * io_max + io_max ^ 2) / 3

        ITMS = 0

        For k = 1 To CInt(RPLnudIoutMax.Value)

            duty_a = gamma0 - p / N
            duty_b = (p + 1) / N - gamma0
            kripple = N / (12 * gamma0 ^ 2) * (vout * (1 - gamma0) / (Lvalue * Fsw * k)) ^ 2
            term_a = (p + 1) ^ 2 * (gamma0 - p / N) ^ 3
            term_b = p ^ 2 * ((p + 1) / N - gamma0) ^ 3
            Irms_temp = duty_a * duty_b + kripple * (term_a + term_b)
            Irms_temp = Math.Sqrt(Irms_temp)
            ' kripple falls as 1/k^2 while Ip grows with k; ITMS keeps the largest Ip for k from 1
            ' to IoutMax.
            Ip = k * Math.Sqrt(duty_a * duty_b + kripple * (term_a + term_b))

            If Ip > ITMS Then
                ITMS = Ip
            End If

        Next

        lbl1CapIinRipple.Text = Format(ITMS, "##0.0") + " A"


    End Sub


End Class
