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
    ''' Points of the present AT result against the limits of the tab: 1 for each of crossover,
    ''' phase margin and gain margin inside its limits, less the distance outside them relative to
    ''' the limit span. A value that was not found counts -1.
    ''' </summary>
    Private Function CurrentPoints() As Single
        Dim values() As Single = {If(ATCrossoverFreq = -1, -1, ATCrossoverFreq / 1000), ATPhaseMargin, ATGainMargin}
        Return PIDAutoTune.Points(values, New TextBox() {txtFcoReqMin, txtPMReqMin, txtGMReqMin}, New TextBox() {txtFcoReqMax, txtPMReqMax, txtGMReqMax})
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
            starts = PIDAutoTune.StartingGains(CSng(txtLoadlineAT.Text))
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
        MsgBox(PIDAutoTune.PointsMessage(ATPoints))
    End Sub

#End Region

End Class
