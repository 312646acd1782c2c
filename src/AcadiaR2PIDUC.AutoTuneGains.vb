Partial Public Class AcadiaR2PIDUC

#Region "Auto Tune Gains"

    ' The auto-tune page decodes its gain codes as the other PID controls' auto-tune pages do
    ' (AcadiaPIDUC, EvsanorPIDUC): a 6-bit code of a 4-bit exponent and a 2-bit mantissa, or for
    ' the poles a 4-bit code, each after the per-phase adjustment of ModifyKp, ModifyKd or
    ' ModifyKpoles for the phase count in txtNumOfPhasesAT.

    Private Sub CalculateKpAT()
        Dim Value As Integer

        Value = System.Convert.ToInt32(nudKpAT.Value)
        Value = ModifyKp(Value, CInt(txtNumOfPhasesAT.Text))
        KpAT = PIDAutoTune.GainCode(Value, 13)
        lblKpAT.Text = Format(KpAT, "##0.0000")
    End Sub

    Private Sub CalculateKiAT()
        Dim Value As Integer

        Value = System.Convert.ToInt32(nudKiAT.Value)
        KiAT = PIDAutoTune.GainCode(Value, 23)
        lblKiAT.Text = Format(KiAT, "##0.0000")
    End Sub

    Private Sub CalculateKdAT()
        Dim Value As Integer

        Value = System.Convert.ToInt32(nudKdAT.Value)
        Value = ModifyKd(Value, CInt(txtNumOfPhasesAT.Text))
        KdAT = PIDAutoTune.GainCode(Value, 10)
        lblKdAT.Text = Format(KdAT, "##0.0000")
    End Sub

    Private Sub CalculateKpole1AT()
        Dim alpha As Single

        alpha = PIDAutoTune.PoleAlpha(ModifyKpoles(System.Convert.ToInt32(nudKpole1AT.Value), CInt(txtNumOfPhasesAT.Text)), 9)
        LPF1AT = PIDAutoTune.PoleFrequency(alpha, CSng(4.8 * (10 ^ 7)))
        lblLPF1AT.Text = Format(alpha, "##0.0000")
        txtKpole1AT.Text = Format(LPF1AT / 1000, "###0.0")
    End Sub

    Private Sub CalculateKpole2AT()
        Dim alpha As Single

        alpha = PIDAutoTune.PoleAlpha(ModifyKpoles(System.Convert.ToInt32(nudKpole2AT.Value), CInt(txtNumOfPhasesAT.Text)), 8)
        LPF2AT = PIDAutoTune.PoleFrequency(alpha, CSng(2.4 * (10 ^ 7)))
        lblLPF2AT.Text = Format(alpha, "##0.0000")
        txtKpole2AT.Text = Format(LPF2AT / 1000, "###0.0")
    End Sub

    ''' <summary>
    ''' Sets the crossover, phase margin and gain margin limits from the load line in
    ''' txtLoadlineAT (mOhm) with the same quadratic fits as the other auto-tune pages.
    ''' </summary>
    Private Sub RecalculateRequirements()
        PIDAutoTune.SetRequirements(CSng(txtLoadlineAT.Text), txtFcoReqMin, txtFcoReqMax, txtPMReqMin, txtPMReqMax, txtGMReqMin, txtGMReqMax)
    End Sub

#End Region

End Class
