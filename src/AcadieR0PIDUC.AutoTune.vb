Partial Public Class AcadieR0PIDUC

#Region "Auto Tune"

    ''' <summary>
    ''' Best gain codes (Kp, Ki, Kd, Kpole1, Kpole2) found by each of the five auto-tune starts, and
    ''' their points; -1 points until that start has run.
    ''' </summary>
    Private ATResults(4, 4) As Integer
    Private ATPoints() As Single = {-1, -1, -1, -1, -1}

    ''' <summary>
    ''' Runs this control's own loop model (CalculateBodePhaseGain) on the auto-tune tab's values:
    ''' the AT gains, Fsw, load line, phase count and Lout. The results go to ATbodePhase,
    ''' ATbodeGain, ATCrossoverFreq, ATPhaseMargin and ATGainMargin (-1 where not found); the
    ''' design tab's own values and results are left as they were.
    ''' </summary>
    Private Sub CalculateBodePhaseGainAT()
        Dim saved() As Single = {Kp, ki, Kd, lpf1, lpf2, Fsw, loadline, bodeCrossoverFreq, bodePhaseMargin, bodeGainMargin, ZoutMax, ZoutOLMax}
        Dim savedPhases As Integer = numberOfPhases
        Dim savedLoadlineEn As Boolean = loadlineEn
        Dim savedPhase() As Single = CType(bodePhase.Clone, Single())
        Dim savedGain() As Single = CType(bodeGain.Clone, Single())
        Dim savedZout() As Single = CType(ZoutGain.Clone, Single())
        Dim savedZoutOL() As Single = CType(ZoutOL.Clone, Single())
        Dim loopData = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(_loopNumber)
        Dim savedInductor As Single = loopData.nudInductor
        Try
            Kp = KpAT
            ki = KiAT
            Kd = KdAT
            lpf1 = LPF1AT
            lpf2 = LPF2AT
            ' The model takes Fsw in kHz and the load line in mOhm, as RestoreSettings reads them.
            Fsw = CSng(txtFswAT.Text)
            loadline = CSng(txtLoadlineAT.Text)
            loadlineEn = True
            numberOfPhases = CInt(txtNumOfPhasesAT.Text)
            loopData.nudInductor = CSng(txtLoutAT.Text)

            bodeCrossoverFreq = -1
            bodePhaseMargin = -1
            bodeGainMargin = -1
            CalculateBodePhaseGain()
            ATCrossoverFreq = If(bodeCrossoverFreq = 0, -1, bodeCrossoverFreq)
            ATPhaseMargin = bodePhaseMargin
            ATGainMargin = bodeGainMargin
            Array.Copy(bodePhase, ATbodePhase, ATbodePhase.Length)
            Array.Copy(bodeGain, ATbodeGain, ATbodeGain.Length)
        Finally
            Kp = saved(0) : ki = saved(1) : Kd = saved(2) : lpf1 = saved(3) : lpf2 = saved(4)
            Fsw = saved(5) : loadline = saved(6)
            bodeCrossoverFreq = saved(7) : bodePhaseMargin = saved(8) : bodeGainMargin = saved(9)
            ZoutMax = saved(10) : ZoutOLMax = saved(11)
            numberOfPhases = savedPhases
            loadlineEn = savedLoadlineEn
            loopData.nudInductor = savedInductor
            bodePhase = savedPhase
            bodeGain = savedGain
            ZoutGain = savedZout
            ZoutOL = savedZoutOL
        End Try
    End Sub

    ''' <summary>
    ''' Five starting rows (one per start) of Kp, Ki, Kd, Kpole1 and Kpole2 codes from the load
    ''' line in txtLoadlineAT (mOhm), with the same fits as the other auto-tune pages.
    ''' </summary>
    Private Function KStartingGenerator() As Integer(,)
        Dim Lload As Single = CSng(txtLoadlineAT.Text)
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
        CalculateBodePhaseGainAT()
        Return CurrentPoints()
    End Function

    ''' <summary>
    ''' From each of the five starts, steps one gain code at a time by ±1 while that raises the
    ''' points, until no step helps or the Kill Switch is pressed; the best gains of each start are
    ''' kept for Load From Results.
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

    ''' <summary>
    ''' Only clears the flag; the running auto tune stops after its present step.
    ''' </summary>
    Private Sub btnKillSwitch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKillSwitch.Click
        ContinueAutoTune = False
    End Sub

    Private Sub btnShowLimits_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowLimits.Click
        Dim ShowLimitsForm As New AcadiaPIDUC_Requirements(txtFcoReqMin, txtFcoAT, txtFcoReqMax, _
                                                           txtFoAT, txtFoReqMin, txtZero1AT, txtZero2AT, txtFoReqMax, _
                                                           txtPMReqMin, txtPMAT, txtPMReqMax, txtGMReqMin, txtGMAT, txtGMReqMax, _
                                                           txtFactorReqMin, lblKdAT, lblLPF1AT, lblLPF2AT, txtFactorReqMax)
        ShowLimitsForm.Show()
    End Sub

    Private Sub btnShowCurrentPoints_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowCurrentPoints.Click
        MsgBox("Iterator: 0, Points = " & PointsCalculator(0) & Environment.NewLine & _
               "Iterator: 1, Points = " & PointsCalculator(1) & Environment.NewLine & _
               "Iterator: 2, Points = " & PointsCalculator(2) & Environment.NewLine & _
               "Iterator: 3, Points = " & PointsCalculator(3) & Environment.NewLine & _
               "Iterator: 4, Points = " & PointsCalculator(4) & Environment.NewLine)
    End Sub

#End Region

End Class
