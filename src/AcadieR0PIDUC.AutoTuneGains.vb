Partial Public Class AcadieR0PIDUC

#Region "Auto Tune Gains"

    ' The auto-tune page decodes its gain codes as the other PID controls' auto-tune pages do
    ' (AcadiaPIDUC, EvsanorPIDUC): a 6-bit code of a 4-bit exponent and a 2-bit mantissa, or for
    ' the poles a 4-bit code, each after the per-phase adjustment of ModifyKp, ModifyKd or
    ' ModifyKpoles for the phase count in txtNumOfPhasesAT.

    Private Sub CalculateKpAT()
        Dim Value As Integer
        Dim Binary As String
        Dim ValueExp, ValueMantissa As Single

        Value = System.Convert.ToInt32(nudKpAT.Value)
        Value = ModifyKp(Value, CInt(txtNumOfPhasesAT.Text))
        Binary = UtilityModule.Int2Bin(Value, 6)
        ValueMantissa = UtilityModule.Bin2Int(Binary.Substring(0, 4), False)
        ValueExp = UtilityModule.Bin2Int(Binary.Substring(4, 2), False)
        KpAT = (4 + ValueExp) * (2 ^ (ValueMantissa - 13))
        lblKpAT.Text = Format(KpAT, "##0.0000")
    End Sub

    Private Sub CalculateKiAT()
        Dim Value As Integer
        Dim Binary As String
        Dim ValueExp, ValueMantissa As Single

        Value = System.Convert.ToInt32(nudKiAT.Value)
        Binary = UtilityModule.Int2Bin(Value, 6)
        ValueMantissa = UtilityModule.Bin2Int(Binary.Substring(0, 4), False)
        ValueExp = UtilityModule.Bin2Int(Binary.Substring(4, 2), False)
        KiAT = (4 + ValueExp) * (2 ^ (ValueMantissa - 23))
        lblKiAT.Text = Format(KiAT, "##0.0000")
    End Sub

    Private Sub CalculateKdAT()
        Dim Value As Integer
        Dim Binary As String
        Dim ValueExp, ValueMantissa As Single

        Value = System.Convert.ToInt32(nudKdAT.Value)
        Value = ModifyKd(Value, CInt(txtNumOfPhasesAT.Text))
        Binary = UtilityModule.Int2Bin(Value, 6)
        ValueMantissa = UtilityModule.Bin2Int(Binary.Substring(0, 4), False)
        ValueExp = UtilityModule.Bin2Int(Binary.Substring(4, 2), False)
        KdAT = (4 + ValueExp) * (2 ^ (ValueMantissa - 10))
        lblKdAT.Text = Format(KdAT, "##0.0000")
    End Sub

    Private Sub CalculateKpole1AT()
        Dim Value As Integer
        Dim Mant As Single
        Dim Exp As Single
        Dim alpha As Single

        Value = ModifyKpoles(System.Convert.ToInt32(nudKpole1AT.Value), CInt(txtNumOfPhasesAT.Text))
        Exp = Math.Floor(Value / 4)
        Mant = Value Mod 4
        alpha = (4 + Mant) * (2 ^ (Exp - 9))
        LPF1AT = (alpha * CSng(4.8 * (10 ^ 7))) / (Math.PI * ((4 - (4 * alpha) - (alpha ^ 2)) ^ 0.5))
        lblLPF1AT.Text = Format(alpha, "##0.0000")
        txtKpole1AT.Text = Format(LPF1AT / 1000, "###0.0")
    End Sub

    Private Sub CalculateKpole2AT()
        Dim Value As Integer
        Dim Mant As Single
        Dim Exp As Single
        Dim alpha As Single

        Value = ModifyKpoles(System.Convert.ToInt32(nudKpole2AT.Value), CInt(txtNumOfPhasesAT.Text))
        Exp = Math.Floor(Value / 4)
        Mant = Value Mod 4
        alpha = (4 + Mant) * (2 ^ (Exp - 8))
        LPF2AT = (alpha * CSng(2.4 * (10 ^ 7))) / (Math.PI * ((4 - (4 * alpha) - (alpha ^ 2)) ^ 0.5))
        lblLPF2AT.Text = Format(alpha, "##0.0000")
        txtKpole2AT.Text = Format(LPF2AT / 1000, "###0.0")
    End Sub

    ''' <summary>
    ''' Sets the crossover, phase margin and gain margin limits from the load line in
    ''' txtLoadlineAT (mOhm) with the same quadratic fits as the other auto-tune pages.
    ''' </summary>
    Private Sub RecalculateRequirements()
        Dim LoadLine As Single
        Dim MinSingle, MaxSingle As Single

        LoadLine = CSng(txtLoadlineAT.Text)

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

#End Region

End Class
