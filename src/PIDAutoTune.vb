''' <summary>
''' The auto-tune logic that the PID controls' auto-tune pages share (AcadiaPIDUC, AcadiaR1PIDUC,
''' AcadiaR2PIDUC, AcadieR0PIDUC, EvsanorPIDUC); each control hands in its own tab's controls,
''' values and loop model.
''' </summary>
Public Module PIDAutoTune

    ''' <summary>
    ''' Points of a result (crossover in kHz, phase margin, gain margin) against the limits of the
    ''' tab: 1 for each value inside its limits, less the distance outside them relative to the
    ''' limit span. A value that was not found (-1) counts -1.
    ''' </summary>
    Public Function Points(ByVal values() As Single, ByVal mins() As TextBox, ByVal maxs() As TextBox) As Single
        Dim total As Single = 0
        For i As Integer = 0 To 2
            Dim lo As Single = CSng(mins(i).Text)
            Dim hi As Single = CSng(maxs(i).Text)
            Dim span As Single = Math.Max(hi - lo, 1)
            If values(i) = -1 Then
                total -= 1
            ElseIf values(i) < lo Then
                total -= (lo - values(i)) / span
            ElseIf values(i) > hi Then
                total -= (values(i) - hi) / span
            Else
                total += 1
            End If
        Next
        Return total
    End Function

    ''' <summary>
    ''' From each of the five starts (columns Kp, Ki, Kd, Kpole1, Kpole2, clamped to 0..maxima),
    ''' steps one gain code at a time by ±1 while that raises the points of setGains, until no step
    ''' helps or keepGoing turns False; the best gains and points of each start go to results and
    ''' points.
    ''' </summary>
    Public Sub ClimbFromStarts(ByVal starts As Integer(,), ByVal maxima() As Integer, ByVal setGains As Func(Of Integer(), Single), _
                               ByVal keepGoing As Func(Of Boolean), ByVal results As Integer(,), ByVal points() As Single)
        For iterator As Integer = 0 To 4
            Dim best(4) As Integer
            For i As Integer = 0 To 4
                best(i) = Math.Min(Math.Max(starts(iterator, i), 0), maxima(i))
            Next
            Dim bestPoints As Single = setGains(best)
            Dim improved As Boolean = True
            While improved And keepGoing()
                improved = False
                For i As Integer = 0 To 4
                    For Each stepValue As Integer In New Integer() {1, -1}
                        Dim trial() As Integer = CType(best.Clone, Integer())
                        trial(i) += stepValue
                        If trial(i) < 0 Or trial(i) > maxima(i) Then Continue For
                        Dim trialPoints As Single = setGains(trial)
                        If trialPoints > bestPoints Then
                            best = trial
                            bestPoints = trialPoints
                            improved = True
                        End If
                    Next
                Next
                Application.DoEvents()
            End While
            For i As Integer = 0 To 4
                results(iterator, i) = best(i)
            Next
            points(iterator) = bestPoints
            If Not keepGoing() Then Exit For
        Next
    End Sub

    ''' <summary>
    ''' Gains of the start with the most points, or Nothing before any start has run.
    ''' </summary>
    Public Function BestGains(ByVal results As Integer(,), ByVal points() As Single) As Integer()
        Dim bestIterator As Integer = -1
        For iterator As Integer = 0 To 4
            If points(iterator) <> -1 AndAlso (bestIterator = -1 OrElse points(iterator) > points(bestIterator)) Then bestIterator = iterator
        Next
        If bestIterator = -1 Then Return Nothing
        Dim gains(4) As Integer
        For i As Integer = 0 To 4
            gains(i) = results(bestIterator, i)
        Next
        Return gains
    End Function

    ''' <summary>
    ''' Shows crossover (Hz, shown in kHz), phase margin and gain margin; -1 shows as not found.
    ''' </summary>
    Public Sub ShowResult(ByVal txtFco As TextBox, ByVal txtPM As TextBox, ByVal txtGM As TextBox, _
                          ByVal crossoverFreq As Single, ByVal phaseMargin As Single, ByVal gainMargin As Single)
        txtFco.Text = If(crossoverFreq = -1, "---", Format(crossoverFreq / 1000.0F, "##0.0"))
        txtPM.Text = If(phaseMargin = -1, "N/A", Format(phaseMargin, "##0.0"))
        txtGM.Text = If(gainMargin = -1, "N/A", Format(gainMargin, "##0.0"))
    End Sub

    ''' <summary>
    ''' The Show Points text: the points of each of the five starts, -1 before it has run.
    ''' </summary>
    Public Function PointsMessage(ByVal points() As Single) As String
        Dim text As String = ""
        For iterator As Integer = 0 To 4
            text &= "Iterator: " & iterator & ", Points = " & points(iterator) & Environment.NewLine
        Next
        Return text
    End Function

    ''' <summary>
    ''' Five starting rows (one per start) of Kp, Ki, Kd, Kpole1 and Kpole2 codes from the load
    ''' line Lload (mOhm), with the same fits as AcadiaPIDUC.KStartingGenerator.
    ''' </summary>
    Public Function StartingGains(ByVal Lload As Single) As Integer(,)
        Dim starts(4, 4) As Integer
        Dim kpMax As Integer = Math.Max(0, CInt(-6.5938 * Lload + 53.865))
        Dim kdMin As Integer = Math.Max(0, CInt(-7.5 * Lload + 49.5))
        Dim kiMin As Integer = (kpMax + kdMin) \ 2
        Dim kp() As Integer = {28, 30, 32, 34, 36}
        Dim kiStart() As Integer = {27, 24, 30, 33, 36}
        Dim kd() As Integer = {kdMin, (kdMin + kiMin) \ 2, kiMin, (kiMin + kpMax) \ 2, kpMax}
        For iterator As Integer = 0 To 4
            starts(iterator, 0) = kp(iterator)
            starts(iterator, 1) = kiStart(iterator)
            starts(iterator, 2) = kd(iterator)
            starts(iterator, 3) = CInt(3.71 * Lload + 5.46)
            starts(iterator, 4) = CInt(2.85 * Lload + 2.16)
        Next
        Return starts
    End Function

    ''' <summary>
    ''' Decodes a 6-bit gain code (after its per-phase adjustment): the upper 4 bits give the
    ''' exponent, less expOffset, and the lower 2 bits the mantissa added to 4.
    ''' </summary>
    Public Function GainCode(ByVal Value As Integer, ByVal expOffset As Integer) As Double
        Dim Binary As String
        Dim ValueExp, ValueMantissa As Single

        Binary = UtilityModule.Int2Bin(Value, 6)
        ValueMantissa = UtilityModule.Bin2Int(Binary.Substring(0, 4), False)
        ValueExp = UtilityModule.Bin2Int(Binary.Substring(4, 2), False)
        Return (4 + ValueExp) * (2 ^ (ValueMantissa - expOffset))
    End Function

    ''' <summary>
    ''' Alpha of a 4-bit pole code (after its per-phase adjustment): code \ 4 is the exponent, less
    ''' expOffset, and code Mod 4 the mantissa added to 4.
    ''' </summary>
    Public Function PoleAlpha(ByVal Value As Integer, ByVal expOffset As Integer) As Single
        Dim Mant As Single
        Dim Exp As Single

        Exp = Math.Floor(Value / 4)
        Mant = Value Mod 4
        Return (4 + Mant) * (2 ^ (Exp - expOffset))
    End Function

    ''' <summary>
    ''' Pole frequency (Hz) of a pole alpha at the given clock.
    ''' </summary>
    Public Function PoleFrequency(ByVal alpha As Single, ByVal clock As Single) As Double
        Return (alpha * clock) / (Math.PI * ((4 - (4 * alpha) - (alpha ^ 2)) ^ 0.5))
    End Function

    ''' <summary>
    ''' Sets the crossover, phase margin and gain margin limits from the load line (mOhm) with the
    ''' quadratic fits of the auto-tune pages.
    ''' </summary>
    Public Sub SetRequirements(ByVal LoadLine As Single, ByVal txtFcoReqMin As TextBox, ByVal txtFcoReqMax As TextBox, _
                               ByVal txtPMReqMin As TextBox, ByVal txtPMReqMax As TextBox, _
                               ByVal txtGMReqMin As TextBox, ByVal txtGMReqMax As TextBox)
        Dim MinSingle, MaxSingle As Single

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
    ''' Sweeps a loop model (bode) over the same 271 frequencies as CalculateBodePhaseGain (three
    ''' decades from 1 kHz, 90 points each, and 1 MHz) and keeps the first crossover frequency with
    ''' its phase margin, and the gain margin where the phase first changes sign. A value that is
    ''' not found is -1.
    ''' </summary>
    Public Sub SweepBode(ByVal bode As Func(Of Single, stBode), ByVal findCrossover As Func(Of Single, Single, Single), _
                         ByVal findPhase0 As Func(Of Single, Single, Single), _
                         ByRef crossoverFreq As Single, ByRef phaseMargin As Single, ByRef gainMargin As Single)
        Dim w(270) As Double
        Dim n As Integer = 0
        Dim GainSign As Single = 1
        Dim PhaseSign As Single = 1
        Dim crossoverFound As Boolean = False
        Dim gainMarginFound As Boolean = False

        For k As Integer = 0 To 2
            w(n) = (1000 * (10 ^ k)) * 2 * Math.PI
            n += 1
            For i As Integer = 1 To 89
                w(n) = ((1000 * (10 ^ k)) + (100 * (10 ^ k) * i)) * 2 * Math.PI
                n += 1
            Next i
        Next k
        w(270) = 1000 * 1000 * 2 * Math.PI

        crossoverFreq = -1
        phaseMargin = -1
        gainMargin = -1
        For i As Integer = 0 To 270
            Dim Point As stBode = bode(CSng(w(i)))
            'Find Fc and Phase Margin
            If ((Point.Gain * GainSign) < 0) And (i > 0) And (crossoverFound = False) Then
                Dim wCrossover As Single = findCrossover(CSng(w(i - 1)), CSng(w(i)))
                crossoverFreq = wCrossover / (2 * Math.PI)
                phaseMargin = bode(wCrossover).Phase
                crossoverFound = True
            End If
            GainSign = Point.Gain

            'Find Gain Margin and Phase Crossover
            If ((Point.Phase * PhaseSign) < 0) And (gainMarginFound = False) And (i > 0) Then
                Dim wGainMargin As Single = findPhase0(CSng(w(i - 1)), CSng(w(i)))
                gainMargin = -bode(wGainMargin).Gain
                gainMarginFound = True
            End If
            PhaseSign = Point.Phase
        Next i
    End Sub

End Module
