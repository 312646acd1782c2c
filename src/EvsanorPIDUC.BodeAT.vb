Partial Public Class EvsanorPIDUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Sweeps the auto-tune loop model (CalculateWcoPhaseGainAT) with PIDAutoTune.SweepBode: the
    ''' first crossover frequency with its phase margin, and the gain margin where the phase first
    ''' changes sign, -1 where not found.
    ''' </summary>
    Private Sub CalculateBodePhaseGainAT()
        PIDAutoTune.SweepBode(AddressOf CalculateWcoPhaseGainAT, AddressOf FindCrossoverFreqAT, AddressOf FindWcoAtPM0AT, ATCrossoverFreq, ATPhaseMargin, ATGainMargin)
    End Sub

End Class
