Partial Public Class EvsanorPIDUC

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
        Return PIDAutoTune.Points(values, New TextBox() {txtFcoReqMin, txtPMReqMin, txtGMReqMin}, New TextBox() {txtFcoReqMax, txtPMReqMax, txtGMReqMax})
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
            PIDAutoTune.ClimbFromStarts(starts, maxima, AddressOf SetGainsAT, Function() ContinueAutoTune, ATResults, ATPoints)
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
        Dim gains() As Integer = PIDAutoTune.BestGains(ATResults, ATPoints)
        If gains Is Nothing Then
            MsgBox("No auto tune results yet.")
            Exit Sub
        End If
        SetGainsAT(gains)
        PIDAutoTune.ShowResult(txtFcoAT, txtPMAT, txtGMAT, ATCrossoverFreq, ATPhaseMargin, ATGainMargin)
        Pid2ZeroAT()
    End Sub

#End Region

End Class
