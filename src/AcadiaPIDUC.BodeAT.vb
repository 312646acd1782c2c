Partial Public Class AcadiaPIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Sweeps the auto-tune loop model over the same 271 frequencies as CalculateBodePhaseGain
    ''' (three decades from 1 kHz, 90 points each, and 1 MHz) and keeps the first crossover
    ''' frequency with its phase margin, and the gain margin where the phase first changes sign.
    ''' A value that is not found stays -1.
    ''' </summary>
    Private Sub CalculateBodePhaseGainAT()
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

        ATCrossoverFreq = -1
        ATPhaseMargin = -1
        ATGainMargin = -1
        For i As Integer = 0 To 270
            Dim Bode = CalculateWcoPhaseGainAT(CSng(w(i)))
            'Find Fc and Phase Margin
            If ((Bode.Gain * GainSign) < 0) And (i > 0) And (crossoverFound = False) Then
                Dim wCrossover As Single = FindCrossoverFreqAT(CSng(w(i - 1)), CSng(w(i)))
                ATCrossoverFreq = wCrossover / (2 * Math.PI)
                ATPhaseMargin = Math.Abs(CalculateWcoPhaseGainAT(wCrossover).Phase)
                crossoverFound = True
            End If
            GainSign = Bode.Gain

            'Find Gain Margin and Phase Crossover
            If ((Bode.Phase * PhaseSign) < 0) And (gainMarginFound = False) And (i > 0) Then
                Dim wGainMargin As Single = FindWcoAtPM0AT(CSng(w(i - 1)), CSng(w(i)))
                ATGainMargin = -CalculateWcoPhaseGainAT(wGainMargin).Gain
                gainMarginFound = True
            End If
            PhaseSign = Bode.Phase
        Next i
    End Sub

End Class
