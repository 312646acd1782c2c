Partial Public Class AcadiaPIDUC

#Region "Auto Tune"

    ''' <summary>
    ''' Best gain codes (Kp, Ki, Kd, Kpole1, Kpole2) found by each of the five auto-tune starts, and
    ''' their points; -1 points until that start has run.
    ''' </summary>
    Private ATResults(4, 4) As Integer
    Private ATPoints() As Single = {-1, -1, -1, -1, -1}

    ''' <summary>
    ''' Points of the present AT result against the limits of the tab: 1 for each of crossover,
    ''' phase margin and gain margin inside its limits, less the distance outside them relative to
    ''' the limit span. A value that was not found counts -1.
    ''' </summary>
    Private Function CurrentPoints() As Single
        Dim values() As Single = {If(ATCrossoverFreq = -1, -1, ATCrossoverFreq / 1000), ATPhaseMargin, ATGainMargin}
        Dim mins() As TextBox = {txtFcoReqMin, txtPMReqMin, txtGMReqMin}
        Dim maxs() As TextBox = {txtFcoReqMax, txtPMReqMax, txtGMReqMax}
        Dim points As Single = 0
        For i As Integer = 0 To 2
            Dim lo As Single = CSng(mins(i).Text)
            Dim hi As Single = CSng(maxs(i).Text)
            Dim span As Single = Math.Max(hi - lo, 1)
            If values(i) = -1 Then
                points -= 1
            ElseIf values(i) < lo Then
                points -= (lo - values(i)) / span
            ElseIf values(i) > hi Then
                points -= (values(i) - hi) / span
            Else
                points += 1
            End If
        Next
        Return points
    End Function

    ''' <summary>
    ''' Points of the best result of start iterator (0 to 4), -1 before it has run.
    ''' </summary>
    Private Function PointsCalculator(ByVal iterator As Integer) As Single
        Return ATPoints(iterator)
    End Function

    ''' <summary>
    ''' Puts gain codes (Kp, Ki, Kd, Kpole1, Kpole2) on the tab, runs the AT model and returns the
    ''' points of the result.
    ''' </summary>
    Private Function SetGainsAT(ByVal gains() As Integer) As Single
        Dim nuds() As NumericUpDown = {nudKpAT, nudKiAT, nudKdAT, nudKpole1AT, nudKpole2AT}
        For i As Integer = 0 To 4
            SetValue(nuds(i), gains(i))
        Next
        CalculateKpAT()
        CalculateKiAT()
        CalculateKdAT()
        CalculateKpole1AT()
        CalculateKpole2AT()
        ATCrossoverFreq = -1
        ATPhaseMargin = -1
        ATGainMargin = -1
        CalculateBodePhaseGainAT()
        Return CurrentPoints()
    End Function

    ''' <summary>
    ''' From each of the five starts of KStartingGenerator (columns Kp, Ki, Kd, Kpole1, Kpole2),
    ''' steps one gain code at a time by ±1 while that raises the points, until no step helps or the
    ''' Kill Switch is pressed; the best gains of each start are kept for Load From Results.
    ''' </summary>
    Private Sub btnAutoTuneAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoTuneAT.Click
        Dim maxima() As Integer = {CInt(nudKpAT.Maximum), CInt(nudKiAT.Maximum), CInt(nudKdAT.Maximum), CInt(nudKpole1AT.Maximum), CInt(nudKpole2AT.Maximum)}
        Dim starts As Integer(,)
        Try
            RecalculateRequirements()
            starts = KStartingGenerator()
        Catch ex As Exception
            MsgBox("Enter the auto tune parameters first.")
            Exit Sub
        End Try
        ContinueAutoTune = True
        btnAutoTuneAT.Enabled = False
        Try
            For iterator As Integer = 0 To 4
                Dim best(4) As Integer
                For i As Integer = 0 To 4
                    best(i) = Math.Min(Math.Max(starts(iterator, i), 0), maxima(i))
                Next
                Dim bestPoints As Single = SetGainsAT(best)
                Dim improved As Boolean = True
                While improved And ContinueAutoTune
                    improved = False
                    For i As Integer = 0 To 4
                        For Each stepValue As Integer In New Integer() {1, -1}
                            Dim trial() As Integer = CType(best.Clone, Integer())
                            trial(i) += stepValue
                            If trial(i) < 0 Or trial(i) > maxima(i) Then Continue For
                            Dim trialPoints As Single = SetGainsAT(trial)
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
                    ATResults(iterator, i) = best(i)
                Next
                ATPoints(iterator) = bestPoints
                If Not ContinueAutoTune Then Exit For
            Next
        Catch ex As Exception
            MsgBox("Enter the auto tune parameters first.")
        End Try
        btnAutoTuneAT.Enabled = True
        btnLoadFromResultsAT_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Loads the gains of the start with the most points into the auto-tune tab.
    ''' </summary>
    Private Sub btnLoadFromResultsAT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadFromResultsAT.Click
        Dim bestIterator As Integer = -1
        For iterator As Integer = 0 To 4
            If ATPoints(iterator) <> -1 AndAlso (bestIterator = -1 OrElse ATPoints(iterator) > ATPoints(bestIterator)) Then bestIterator = iterator
        Next
        If bestIterator = -1 Then
            MsgBox("No auto tune results yet.")
            Exit Sub
        End If
        Dim gains(4) As Integer
        For i As Integer = 0 To 4
            gains(i) = ATResults(bestIterator, i)
        Next
        SetGainsAT(gains)
        txtFcoAT.Text = If(ATCrossoverFreq = -1, "---", Format(ATCrossoverFreq / 1000.0F, "##0.0"))
        txtPMAT.Text = If(ATPhaseMargin = -1, "N/A", Format(ATPhaseMargin, "##0.0"))
        txtGMAT.Text = If(ATGainMargin = -1, "N/A", Format(ATGainMargin, "##0.0"))
        Pid2ZeroAT()
    End Sub

#End Region

End Class
