''' <summary>
''' Runs on a button click: it reads the numeric inputs, scales them by powers of ten, and fills
''' labels with four results: output overshoot against a spec, peak-to-peak output ripple, inductor
''' ripple and peak current, and worst-case input ripple current. The overshoot and output ripple
''' sections step time in fixed increments and keep the extreme value. The load sweep keeps its
''' largest result. Lpoly2 holds the inductance divided by the phase count until the ripple section
''' resets it to the undivided value, so the sections must run in this order.
''' </summary>
Public Class ComancheRipple

    Private Sub btnCalculate_Click(sender As Object, e As EventArgs) Handles btnCalculate.Click

        ' This section device SS detail / overshoot
        ' Calculate Vos OLG Current
        Dim CapOutsideF, CapInsideF, Resr, LmlccH, Lpoly2, delta_LloadF As Double

        CapOutsideF = RPLnudCapOutside.Value * 0.000001
        CapInsideF = RPLnudCapInside.Value * 0.000001
        Resr = RPLnudESR.Value * 0.001
        LmlccH = RPLnudESL.Value * 0.000000000001
        ' Dividing by the phase count gives the inductance of all phases acting in parallel.
        Lpoly2 = RPLnudInductor.Value * 0.000000001 / RPLnudNphase.Value
        Dim ps As Double = 1000000000.0
        delta_LloadF = Convert.ToDouble(RPLnudLoadStep.Value) / ps

        ' Calculate Vos & undershoot
        Dim Vmax As Double
        Dim VoutCal As Double = 0.0
        Dim Eload, Vx As Double
        Dim Irc, deltaT As Double
        Dim Count As Integer
        Count = 0
        deltaT = 0.001
        ' deltaT starts above zero only so the loop is entered; it ends once Vx passes the decay
        ' window and the third branch sets deltaT to 0.
        While deltaT > 0
            Count += 1
            Vx = Count * 0.00000001

            If Vx < delta_LloadF Then
                deltaT = ps * Vx

            ElseIf Vx < ((Lpoly2 * Convert.ToDouble(RPLnudLoadStep.Value) / Convert.ToDouble(RPLnudVout.Value)) + delta_LloadF) Then
                ' After the ramp, deltaT falls linearly from LoadStep to 0 at slope Vout/Lpoly2,
                ' reaching 0 exactly at the branch bound.
                deltaT = Convert.ToDouble(RPLnudLoadStep.Value) - Convert.ToDouble(RPLnudVout.Value) * (Vx - delta_LloadF) / Lpoly2

            Else
                deltaT = 0.0
            End If

            If Vx < delta_LloadF Then
                Eload = Convert.ToDouble(RPLnudLoadStep.Value) - ps * Vx
            Else
                Eload = 0
            End If

            Dim Vomf, Vots, Voee As Double

            Vomf = deltaT * Vx / (CapOutsideF + CapInsideF)
            Vots = Resr * deltaT
            ' Vx is at least 1e-8 here, so this division never sees zero.
            Voee = LmlccH * deltaT / Vx
            Irc = Vomf + Vots + Voee

            ' Subtracts the load-line drop on the remaining ramp value and adds the capacitor, ESR
            ' and ESL terms; only the highest result is kept.
            Vmax = Convert.ToDouble(RPLnudVout.Value) - (Eload * Convert.ToDouble(RPLnudLoadLine.Value) * 0.001) + Irc
            If Vmax > VoutCal Then
                VoutCal = Vmax
            End If
        End While

        Dim VosSpec As Single
        VosSpec = CSng(RPLnudLoadStep.Value * RPLnudLoadLine.Value + 50)
        lbl1CapVosSpec.Text = "Vos Spec " & Format(VosSpec, "##0.0") & " mV"

        ' Overshoot is the peak minus the nominal output, in millivolts.
        lbl1CapVos.Text = Format((VoutCal - Convert.ToDouble(RPLnudVout.Value)) * 1000.0, "##0.0") & " mV"


        ' Calculate Output Ripple p-p

        Dim Vop, Idc As Double
        Dim Dc As Double
        Lpoly2 = RPLnudInductor.Value * 0.000000001
        Dim OnTime As Double = 0.001 / RPLnudFsw.Value  ' Calculate On_Time
        Dc = CDbl(RPLnudVout.Value / RPLnudVin.Value)
        ' Despite the name this is period times duty, the full on-time.
        Dim HalfOnTime As Single = OnTime * Dc

        ' VoutPeakCalculation
        Vop = (RPLnudVin.Value - RPLnudVout.Value) * HalfOnTime * 1.1 / Lpoly2
        VoutCal = 0.0
        Vmax = 0.0
        Count = 0
        Dim Vomin As Double
        Dim Mp As Double
        Dim Modifyf As Double
        Vx = 0.0
        ' Samples one period every 5 ns; the last sample can land at or just past OnTime.
        While Vx < OnTime
            Vx = Count * 0.000000005

            ' Rises from -Vop/2 during the on-time, then falls at slope Vout/Lpoly2; Mp keeps the
            ' last rising value.
            If Vx <= HalfOnTime Then
                Vomin = (-Vop * 0.5) + ((RPLnudVin.Value - RPLnudVout.Value) * Vx / Lpoly2)
                Mp = Vomin
            Else
                Vomin = (Vop * 0.5) - (CDbl(RPLnudVout.Value) * (Vx - HalfOnTime) / Lpoly2)
            End If
            Modifyf = 0.0
            Modifyf = Math.Round(Modifyf, 1)
            ' Modifyf is always 0, so only the capacitive and ESR terms count.
            Idc = Vomin * Vx / CapOutsideF + Resr * Vomin + Modifyf
            If Idc > VoutCal Then
                VoutCal = Idc
            End If

            ' Vmax starts at 0, so the recorded minimum never exceeds 0.
            If Idc < Vmax Then
                Vmax = Idc
            End If

            Count = Count + 1
        End While

        ' The peak-to-peak span is divided by the phase count.
        lbl1CapVoutRipple.Text = Format(((VoutCal - Vmax) * 1000.0) / Convert.ToDouble(RPLnudNphase.Value), "##0.0") & " mV"

        ' Calculate Inductor Ripple Current - No coupled L model
        Dim deltaI, Lisat_H As Double
        Lisat_H = Convert.ToDouble(RPLnudIsat.Value) * 0.000000001
        ' Uses the standard buck ripple formula (1-D)·Vout/(f·L), with the inductance taken from
        ' the Isat input.
        deltaI = ((1 - (RPLnudVout.Value / RPLnudVin.Value)) * RPLnudVout.Value) / (RPLnudFsw.Value * 1000 * Lisat_H)

        lbl1CapIindRipple.Text = Format(deltaI, "##0.0") & " A"
        lbl1CapIindPeak.Text = Format((deltaI / 2.0) + (RPLnudIoutMax.Value / RPLnudNphase.Value), "##0.0") & " A"


        ' Calculate Input Ripple
        Dim VoutF_C As Double
        Dim Fsw_Hz As Double
        Dim No_phase As Double
        Dim mh As Double
        Dim lh_Min_Value As Double
        Dim lh_Max_Value As Double
        Dim w As Double
        Dim Icin_sq As Double
        Dim Icin_h1 As Double
        Dim Icin_h0 As Double
        Dim a As Double
        Dim b As Double
        Dim c As Double
        Dim Icin_MAX As Double
        Dim Icin_RMS As Double

        VoutF_C = RPLnudVout.Value
        Fsw_Hz = RPLnudFsw.Value * 1000
        No_phase = RPLnudNphase.Value
        ' mh counts how many whole phases overlap at this duty cycle.
        mh = Math.Floor(RPLnudNphase.Value * Dc)
        lh_Min_Value = (RPLnudIoutMax.Value / RPLnudNphase.Value) + Mp / 2.0
        lh_Max_Value = (RPLnudIoutMax.Value / RPLnudNphase.Value) - Mp / 2.0
        w = (lh_Min_Value ^ 2 + lh_Min_Value * lh_Max_Value + lh_Max_Value ^ 2) / 3.0
        Icin_MAX = 0.0

        'Coupled Version
        For Count = 1 To RPLnudIoutMax.Value
            ' a and b are the distances of D from the neighbouring multiples of 1/N, so both are
            ' zero when N·D is an integer.
            a = Dc - mh / No_phase
            b = (mh + 1.0) / No_phase - Dc
            c = No_phase / (12.0 * Dc ^ 2) * (VoutF_C * (1 - Dc) / (Lpoly2 * Fsw_Hz * Count)) ^ 2
            Icin_h1 = (mh + 1.0) ^ 2 * (Dc - mh / No_phase) ^ 3
            Icin_h0 = mh ^ 2 * ((mh + 1.0) / No_phase - Dc) ^ 3
            Icin_sq = a * b + c * (Icin_h1 + Icin_h0)
            Icin_sq = Math.Sqrt(Icin_sq)
            ' Count sweeps the load current from 1 to IoutMax; c shrinks as 1/Count², and only the
            ' largest RMS is kept.
            Icin_RMS = Count * Math.Sqrt(a * b + c * (Icin_h1 + Icin_h0))
            If Icin_RMS > Icin_MAX Then
                Icin_MAX = Icin_RMS
            End If

        Next
        lbl1CapIinRipple.Text = Format(Icin_MAX, "##0.0") & " A"

    End Sub
End Class
