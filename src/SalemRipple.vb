''' <summary>
''' Computes buck regulator figures from the numeric inputs when Calculate is clicked: output
''' overshoot after a load release, output ripple, inductor ripple and peak current, and input
''' capacitor RMS ripple current. Overshoot and output ripple come from stepping time in fixed
''' increments and keeping the extreme voltage, while the other figures are closed-form. The input
''' RMS block reuses dblIinp, the on-time inductor current left by the ripple loop, so the blocks
''' must stay in this order.
''' </summary>
Public Class SalemRipple
    Private Sub btnCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculate.Click
        'Vout overshoot calculation
        Dim dblCcap As Double = RPLnudCapOutside.Value * 1.0E-06 'in Farad
        Dim dblCin As Double = RPLnudCapInside.Value * 1.0E-06 'in Farad
        Dim dblResr As Double = RPLnudESR.Value * 0.001 ' in Ohm
        Dim dblEsl As Double = RPLnudESL.Value * 1.0E-12 ' in Henry
        ' Per-phase inductance divided by phase count gives the inductance of the paralleled
        ' phases, in henry.
        Dim dblIn As Double = RPLnudInductor.Value * 1.0E-09 / RPLnudNphase.Value
        Dim dblspdns As Double = 1000000000.0#           ' ns per second
        ' The load step value serves as both amps and nanoseconds, because Region 1 ramps current
        ' at 1 A per ns; a step of 50 lasts 50 ns and peaks at 50 A.
        Dim dblTstep As Double = RPLnudLoadStep.Value / dblspdns  'Load change in seconds
        Dim dblIout, dblVoutmax, dblVoutb As Double
        dblVoutmax = 0.0#
        Dim intn As Integer = 0
        ' Seeded above zero so the While loop runs at least once.
        dblIout = 0.001
        Dim dblVpeak As Single
        Dim dblt, dblIin, dblVos As Double
        Dim dblVcap, dblVesr, dblVesl, dblVntotal As Double

        ' The loop ends when Region 3 sets the current to zero.
        While dblIout > 0.0#
            intn = intn + 1
            dblt = intn * 0.00000001 '10 ns
            ' Time starts at 10 ns, never zero, so the ESL term below never divides by zero.
            If (dblt < dblTstep) Then '* Region 1
                dblIout = dblspdns * dblt
            ElseIf (dblt < (dblIn * RPLnudLoadStep.Value / RPLnudVout.Value + dblTstep)) Then
                '* Region 2
                dblIout = RPLnudLoadStep.Value - RPLnudVout.Value * (dblt - dblTstep) / dblIn
            Else     '* Region 3
                dblIout = 0.0#
            End If
            If dblt < dblTstep Then
                dblIin = RPLnudLoadStep.Value - dblspdns * dblt
            Else
                dblIin = 0.0#
            End If

            dblVcap = dblIout * dblt / (dblCcap + dblCin)
            dblVesr = (dblResr * dblIout)
            dblVesl = (dblEsl * dblIout) / dblt
            dblVntotal = dblVcap + dblVesr + dblVesl
            ' The load line is scaled by 0.001 before multiplying the current, so the droop comes
            ' out in volts.
            dblVoutb = RPLnudVout.Value - dblIin * RPLnudLoadLine.Value * 0.001 + dblVntotal

            If dblVoutb > dblVoutmax Then
                dblVoutmax = dblVoutb
            End If
        End While
        ' A step of 50 with a load line of 1 gives a 100 mV limit, including the fixed 50 mV
        ' margin.
        dblVpeak = ((RPLnudLoadStep.Value * RPLnudLoadLine.Value) + 50)
        lbl1CapVosSpec.Text = "Vos Spec " & Format(dblVpeak, "##0.0") & " mV"
        lbl1CapVos.Text = Format(((dblVoutmax - RPLnudVout.Value) * 1000), "##0.0") & " mV"


        'Vout Ripple calculation
        dblIn = RPLnudInductor.Value * 1.0E-09
        ' Fsw is in kHz, so 500 gives a 2 µs period.
        Dim dblperiod As Double = 0.001 / RPLnudFsw.Value  ' switching period in seconds
        Dim dbldmax As Double = RPLnudVout.Value / RPLnudVin.Value
        Dim dbltp As Single = dblperiod * dbldmax  ' time for upper switch in seconds
        '****************************************************************
        '* dbldeltaI = ripple current in inductor
        '* dblt = time
        '* dblIin = inductor current relative to its average
        '* dblCcap = output capacitance.
        '* dblResr = output capacitor ESR.
        '* dbltp = on time of pulse
        '****************************************************************
        Dim dbldeltaI, dblIinp As Double
        ' Ripple current from the on-time slope, raised by a 1.1 margin.
        dbldeltaI = (RPLnudVin.Value - RPLnudVout.Value) * dbltp * 1.1 / dblIn
        dblVoutmax = 0.0#
        Dim dblVoutmin As Double = 0.0#
        intn = 0 'time increment
        dblt = 0.0#  'time
        Dim dblVend As Double

        While dblt < dblperiod 'Until t >= period
            dblt = intn * 0.000000005 '5ns
            If dblt <= dbltp Then '* Region 1
                dblIin = (-dbldeltaI * 0.5) + (RPLnudVin.Value - RPLnudVout.Value) * dblt / dblIn
                ' dblIinp ends up holding the last on-time current, close to the ripple peak.
                dblIinp = (dblIin)
            Else  '* Region 2
                dblIin = (dbldeltaI * 0.5) - RPLnudVout.Value * (dblt - dbltp) / dblIn
            End If
            dblVend = 0.0#
            dblVend = Math.Round(dblVend, 1)
            ' dblVend is always zero, so it adds nothing here.
            dblVos = dblIin * dblt / dblCcap + (dblResr * dblIin) + dblVend
            If dblVos > dblVoutmax Then
                dblVoutmax = dblVos
            End If
            If dblVos < dblVoutmin Then
                dblVoutmin = dblVos
            End If
            intn = intn + 1
        End While
        ' Peak-to-peak ripple in mV, divided by phase count.
        lbl1CapVoutRipple.Text = Format((((dblVoutmax - dblVoutmin) * 1000) / (RPLnudNphase.Value)), "##0.0") & " mV"

        'Calculate the peak to peak inductor current ripple.

        Dim dblIsat As Double = (RPLnudIsat.Value * 1.0E-09)
        ' Isat is scaled as nanohenries here: Vout 1, Vin 12, Fsw 500 and 100 give (11/12) / (5e5
        ' × 1e-7), about 18.3 A.
        Dim dbldeltaIindp As Double = ((1 - (RPLnudVout.Value / RPLnudVin.Value)) * RPLnudVout.Value / (RPLnudFsw.Value * 1000 * dblIsat))
        lbl1CapIindRipple.Text = Format(dbldeltaIindp, "##0.0") & " A"

        'Calculate the peak current at full-load.
        lbl1CapIindPeak.Text = Format(((dbldeltaIindp / 2) + (RPLnudIoutMax.Value / RPLnudNphase.Value)), "##0.0") & " A"

        'Calculate the input capacitor RMS ripple current.
        Dim dblVout As Double = RPLnudVout.Value
        Dim fsw As Double = RPLnudFsw.Value * 1000
        Dim dblnphases As Double = RPLnudNphase.Value
        ' Number of whole phases whose on-times overlap at this duty cycle.
        Dim dblhole As Double = Math.Floor(RPLnudNphase.Value * dbldmax)
        Dim Iripple As Double = ((RPLnudIoutMax.Value / RPLnudNphase.Value) + (dblIinp / 2))
        Dim Iripplemin As Double = ((RPLnudIoutMax.Value / RPLnudNphase.Value) - (dblIinp / 2))
        Dim Itest As Double = (((Iripple ^ 2) + (Iripple * Iripplemin) + (Iripplemin ^ 2)) / 3)
        Dim rtest As Double = 0.0#
        ' Each n from 1 to IoutMax multiplies the result and divides inside g1; the largest result
        ' is kept.
        For n As Integer = 1 To RPLnudIoutMax.Value Step 1
            Dim d1 As Double = (dbldmax - (dblhole / dblnphases))
            Dim d2 As Double = (((dblhole + 1) / dblnphases) - dbldmax)
            Dim g1 As Double = dblnphases / (12 * dbldmax ^ 2) * Math.Pow(dblVout * (1 - dbldmax) / (dblIn * fsw * n), 2)
            Dim a As Double = Math.Pow(dblhole + 1, 2) * Math.Pow(dbldmax - (dblhole / dblnphases), 3)
            Dim b As Double = Math.Pow(dblhole, 2) * Math.Pow((dblhole + 1) / dblnphases - dbldmax, 3)
            Dim root As Double = d1 * d2 + g1 * (a + b)
            root = Math.Sqrt(root)
            Dim rmax As Double = n * Math.Sqrt(d1 * d2 + g1 * (a + b))
            If (rmax > rtest) Then
                rtest = rmax
            End If

        Next
        lbl1CapIinRipple.Text = Format(rtest, "##0.0") & " A"
    End Sub
End Class
