Public Class KatahdinRipple
    Private Sub btnCalculate_Click(sender As System.Object, e As System.EventArgs) Handles btnCalculate.Click

        Dim Cout, CinsideSocket, RmlcCapOutside, LesrCapOutside, Ls, IloadMAX, ILoadStep As Double

        ' Each input is scaled by a power of ten into base units; Ls is the inductance of one
        ' phase divided across the parallel phases.
        Cout = RPLnudCapOutside.Value * 10 ^ -6
        CinsideSocket = RPLnudCapInside.Value * 10 ^ -6
        RmlcCapOutside = RPLnudESR.Value * 10 ^ -3
        LesrCapOutside = RPLnudESL.Value * 10 ^ -12
        Ls = RPLnudInductor.Value * 10 ^ -9 / RPLnudNphase.Value
        ' IloadMAX acts as a slew rate in A/s, so ILoadStep is a ramp time in seconds: a load step
        ' of 100 gives 1e-7 s (100 ns).
        IloadMAX = 10 ^ 9
        ILoadStep = RPLnudLoadStep.Value / IloadMAX
        Dim IoutStep, Iout, Vout, vtc, vrmlc, vlesrc, Vosc, Tnsec As Double

        Dim VosPk As Double
        Dim VosSpec As Single


        Dim I As Integer

        VosPk = 0.0

        ' The nonzero seed only lets the loop body run once; the first pass overwrites it.
        IoutStep = 0.001

        ' The transient is sampled every 10 ns. The loop ends once the third branch sets IoutStep
        ' to 0, after the ramp and then the inductor discharge time Ls·step/Vout. A zero load step
        ' ends the loop on its first pass.
        Do While IoutStep > 0
            I = I + 1
            Tnsec = I * 10 ^ -8

            If Tnsec < ILoadStep Then
                IoutStep = IloadMAX * Tnsec
            ElseIf Tnsec < Ls * RPLnudLoadStep.Value / RPLnudVout.Value + ILoadStep Then
                IoutStep = RPLnudLoadStep.Value - RPLnudVout.Value * (Tnsec - ILoadStep) / Ls
            Else
                IoutStep = 0
            End If

            If Tnsec < ILoadStep Then
                ' During the ramp, the load current not yet removed still drops across the load
                ' line.
                Iout = RPLnudLoadStep.Value - IloadMAX * Tnsec
            Else
                Iout = 0
            End If

            vtc = IoutStep * Tnsec / (Cout + CinsideSocket)
            vrmlc = RmlcCapOutside * IoutStep
            ' The ESL term approximates L·di/dt as current divided by elapsed time.
            vlesrc = LesrCapOutside * IoutStep / Tnsec

            Vosc = vtc + vrmlc + vlesrc

            Vout = RPLnudVout.Value - Iout * RPLnudLoadLine.Value * 0.001 + Vosc

            ' VosPk starts at 0, so it takes the first positive Vout sample.
            If Vout > VosPk Then
                VosPk = Vout
            End If

        Loop

        ' The spec is in mV: the load step times the load line, plus a fixed 50.
        VosSpec = RPLnudLoadStep.Value * RPLnudLoadLine.Value + 50
        lbl1CapVosSpec.Text = "Vos Spec " & Format(VosSpec, "##0.0") & " mV"
        lbl1CapVos.Text = Format((VosPk - RPLnudVout.Value) * 1000, "##0.0") & " mV"

        ' Ls is reset to one phase's inductance for the ripple model below.
        Ls = RPLnudInductor.Value * 10 ^ -9

        Dim Tsw, VRatio, IncM, VoutMax, VoutMin, Iripplep, Vripplep As Double
        Dim Ton As Single
        ' Fsw is entered in kHz, so 0.001/Fsw gives the period in seconds.
        Tsw = 0.001 / RPLnudFsw.Value
        VRatio = RPLnudVout.Value / RPLnudVin.Value
        Ton = Tsw * VRatio

        IncM = (RPLnudVin.Value - RPLnudVout.Value) * Ton * 1.1 / Ls

        VoutMax = 0.0
        VoutMin = 0.0
        I = 0
        Tnsec = 0.0

        ' The inductor current is sampled every 5 ns as a triangle that rises from −IncM/2 during
        ' Ton and falls from +IncM/2 afterwards. Iripplep keeps the last on-time value, which the
        ' input-current section uses.
        Do While Tnsec < Tsw

            Tnsec = I * 5.0E-9

            If Tnsec <= Ton Then
                IoutStep = -IncM * 0.5 + (RPLnudVin.Value - RPLnudVout.Value) * Tnsec / Ls
                Iripplep = IoutStep
            Else
                IoutStep = IncM * 0.5 - RPLnudVout.Value * (Tnsec - Ton) / Ls
            End If

            Vripplep = 0
            Vripplep = Math.Round(Vripplep, 1)
            Vosc = IoutStep * Tnsec / Cout + RmlcCapOutside * IoutStep + Vripplep

            ' Both extremes start at 0, so the measured swing always includes zero.
            If Vosc > VoutMax Then
                VoutMax = Vosc
            End If
            If Vosc < VoutMin Then
                VoutMin = Vosc
            End If

            I = I + 1
        Loop

        lbl1CapVoutRipple.Text = Format((VoutMax - VoutMin) * 1000 / RPLnudNphase.Value, "##0.0") & " mV"


        Dim IindRivValue = (RPLnudIsat.Value * 10 ^ -9)
        ' The Isat input is scaled as an inductance in H, giving the peak-to-peak ripple
        ' (1−D)·Vout/(Fsw·L).
        Dim IindRivMRMS = ((1 - RPLnudVout.Value / RPLnudVin.Value) * RPLnudVout.Value / (RPLnudFsw.Value * 1000 * IindRivValue))
        lbl1CapIindRipple.Text = Format(IindRivMRMS, "##0.0") & " A"
        lbl1CapIindPeak.Text = Format(IindRivMRMS / 2.0 + RPLnudIoutMax.Value / RPLnudNphase.Value, "##0.0") & " A"


        Dim Fsw, NumPhases, Np, itot1, itot2, Dcom, Dar, DarHigh, DarLow, Rcom, DAR1, DAR2, Irms, Icin As Double
        Vout = RPLnudVout.Value
        Fsw = RPLnudFsw.Value * 1000
        NumPhases = RPLnudNphase.Value
        ' Np is the floor of N·D. For example, N=4 and D=0.3 give Np=1, DAR1=0.05 and DAR2=0.2.
        Np = Int(RPLnudNphase.Value * VRatio)
        itot1 = RPLnudIoutMax.Value / RPLnudNphase.Value + Iripplep / 2
        itot2 = RPLnudIoutMax.Value / RPLnudNphase.Value - Iripplep / 2

        Dcom = (itot1 ^ 2 + itot1 * itot2 + itot2 ^ 2) / 3
        Irms = 0.0

        ' The input ripple current is evaluated at every integer load from 1 A up to the maximum,
        ' and Irms keeps the largest value.
        For I = 1 To RPLnudIoutMax.Value

            DAR1 = VRatio - Np / NumPhases
            DAR2 = (Np + 1) / NumPhases - VRatio
            Rcom = NumPhases / (12 * VRatio ^ 2) * ((Vout * (1 - VRatio)) / (Ls * Fsw * I)) ^ 2
            DarHigh = (Np + 1) ^ 2 * (VRatio - Np / NumPhases) ^ 3
            DarLow = Np ^ 2 * ((Np + 1) / NumPhases - VRatio) ^ 3
            Dar = DAR1 * DAR2 + Rcom * (DarHigh + DarLow)

            Dar = Math.Sqrt(Dar)

            Icin = I * Math.Sqrt(DAR1 * DAR2 + Rcom * (DarHigh + DarLow))

            If Icin > Irms Then
                Irms = Icin
            End If

        Next

        lbl1CapIinRipple.Text = Format(Irms, "##0.0") & " A"

    End Sub

End Class
