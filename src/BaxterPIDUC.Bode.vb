Partial Public Class BaxterPIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Fills bodeGain, bodePhase and the output impedance arrays at 271 frequencies: three decades
    ''' from 1 kHz with 90 linearly spaced points each (index 90 is 10 kHz, index 180 is 100 kHz)
    ''' and 1 MHz at index 270, the spacing the plot draws. The first 0 dB crossing gives the
    ''' crossover frequency and phase margin, the first phase sign change the gain margin.
    ''' </summary>
    Private Sub CalculateBodePhaseGain()
        Dim w(270) As Double
        Dim i, n As Integer
        Dim GainSign As Single = 1
        Dim PhaseSign As Single = 1
        Dim done_gm As Boolean = False

        n = 0
        For k As Integer = 0 To 2
            w(n) = (1000 * (10 ^ k)) * 2 * Math.PI
            n += 1
            For i = 1 To 89
                w(n) = ((1000 * (10 ^ k)) + (100 * (10 ^ k) * i)) * 2 * Math.PI
                n += 1
            Next i
        Next k
        w(270) = 1000 * 1000 * 2 * Math.PI

        bodeCrossoverFreq = 0
        ZoutMax = 0
        ZoutOLMax = 0
        For i = 0 To 270
            CalculateZout(i, CSng(w(i)))
            Dim Bode = CalculateWcoPhaseGain(CSng(w(i)))
            bodePhase(i) = Bode.Phase
            bodeGain(i) = Bode.Gain
            'Find Fc and Phase Margin
            If ((bodeGain(i) * GainSign) < 0) And ((i > 0) And (bodeCrossoverFreq = 0)) Then
                Dim wCrossover As Single = FindCrossoverFreq(CSng(w(i - 1)), CSng(w(i)))
                bodeCrossoverFreq = wCrossover / (2 * Math.PI)
                bodePhaseMargin = CalculateWcoPhaseGain(wCrossover).Phase
            End If
            GainSign = bodeGain(i)

            'Find Gain Margin and Phase Crossover
            If ((bodePhase(i) * PhaseSign) < 0) And (done_gm = False) And (i > 0) Then
                Dim wGainMargin As Single = FindWcoAtPM0(CSng(w(i - 1)), CSng(w(i)))
                bodeGainMargin = -CalculateWcoPhaseGain(wGainMargin).Gain
                done_gm = True
            End If
            PhaseSign = bodePhase(i)
        Next i
    End Sub

    ''' <summary>
    ''' Scans [wLower, wUpper] in 11 samples a tenth of the interval apart and returns the first
    ''' sample whose gain sign differs from the one before it, or wUpper when none does.
    ''' </summary>
    Private Function FindCrossoverFreq(wLower As Single, wUpper As Single) As Single
        Dim FreqStep As Single = (wUpper - wLower) * 0.1
        Dim GainSign As Single = 1
        Dim Freq As Single
        Dim Gain As Single

        Freq = wLower - FreqStep
        For i As Integer = 0 To 10
            Freq += FreqStep
            Gain = CalculateWcoPhaseGain(Freq).Gain
            If (Gain * GainSign) < 0 Then
                Exit For
            Else
                GainSign = Gain
            End If
        Next i
        Return Freq
    End Function

    ''' <summary>
    ''' Same ten-step scan as FindCrossoverFreq, run on the phase instead of the gain.
    ''' </summary>
    Private Function FindWcoAtPM0(wLower As Single, wUpper As Single) As Single
        Dim FreqStep As Single = (wUpper - wLower) * 0.1
        Dim PhaseSign As Single = 1
        Dim Freq As Single
        Dim Phase As Single

        Freq = wLower - FreqStep
        For i As Integer = 0 To 10
            Freq += FreqStep
            Phase = CalculateWcoPhaseGain(Freq).Phase
            If (Phase * PhaseSign) < 0 Then
                Exit For
            Else
                PhaseSign = Phase
            End If
        Next i
        Return Freq
    End Function

End Class
