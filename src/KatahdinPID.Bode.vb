Imports System.Math
''' <summary>
''' Bode plot, PID / pole-zero translation and capacitor help menu of the Katahdin PID form. The
''' loop-gain model and code conversions are the Meldara PID panel's (same controller codes);
''' the Kpole0 filter (1.1 or 2.2 MHz) takes the place of the model's fixed 10 MHz pole.
''' </summary>
Partial Public Class KatahdinPID

    ''' <summary>
    ''' Help item of the capacitor-bank inputs' context menu.
    ''' </summary>
    Friend WithEvents cmsHelp As New ToolStripMenuItem("Help")

    Private Sub KatahdinPID_HelpMenu(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim cms As New ContextMenuStrip
        cms.Items.Add(cmsHelp)
        For Each bank As NumericUpDown In {nudBank1Cap, nudBank2Cap, nudBank3Cap, nudBank4Cap}
            bank.ContextMenuStrip = cms
        Next
    End Sub

    Private Function Model() As MeldaraPIDUC.LoopModel
        Dim m As New MeldaraPIDUC.LoopModel({{nudBank1Cap, nudBank1ESR, nudBank1ESL, nudBank1Quantity}, {nudBank2Cap, nudBank2ESR, nudBank2ESL, nudBank2Quantity},
                                              {nudBank3Cap, nudBank3ESR, nudBank3ESL, nudBank3Quantity}, {nudBank4Cap, nudBank4ESR, nudBank4ESL, nudBank4Quantity}},
                                             nudRpcb, nudLpcb, nudVin, nudVout, hsMosfet(Math.Max(cboHsMosfet.SelectedIndex, 0)).Rds, lsMosfet(Math.Max(cboLsMosfet.SelectedIndex, 0)).Rds)
        m.Lph = Device(SelectedDeviceIndex).LoopNumber(0).nudInductor * 0.000000001
        m.Rdc = Device(SelectedDeviceIndex).LoopNumber(0).nudDCR * 0.001
        m.Phases = Math.Max(numberOfPhases, 1)
        m.Kp = Kp
        m.Ki = ki
        m.Kd = Kd
        m.Lpf1 = lpf1
        m.Lpf2 = lpf2
        If lpf0 > 0 Then m.P2 = lpf0
        m.AvpBW = Device(SelectedDeviceIndex).LoopNumber(0).AVPBW
        m.Loadline = loadline
        m.Fsw = Fsw
        Return m
    End Function

    ''' <summary>
    ''' Fills the Bode arrays and crossover / margins for the current settings.
    ''' </summary>
    Private Sub CalculateBodePhaseGain()
        CalculateKp()
        CalculateKi()
        CalculateKd()
        CalculateKpole1()
        CalculateKpole2()
        lpf0 = If(radKpole01.Checked, 2.2 * 10 ^ 6, 1.1 * 10 ^ 6)
        bodeCrossoverFreq = 0
        Model.Sweep(bodeGain, bodePhase, bodeCrossoverFreq, bodePhaseMargin, bodeGainMargin)
        If bodeCrossoverFreq = 0 Then bodeCrossoverFreq = -1
    End Sub

    Private Sub btnBodePlot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBodePlot.Click
        bodeCrossoverFreq = -1
        bodePhaseMargin = -1
        bodeGainMargin = -1
        CalculateBodePhaseGain()
        picBodePlot.Invalidate()
        txtCrossOverFreq.Text = If(bodeCrossoverFreq = -1, "---", Format(Abs(bodeCrossoverFreq / 1000), "##0.0"))
        txtPhaseMargin.Text = If(bodePhaseMargin = -1, "N/A", Format(bodePhaseMargin, "##0.0"))
        txtGainMargin.Text = If(bodeGainMargin = -1, "N/A", Format(bodeGainMargin, "##0.0"))
    End Sub

    Private Sub picBodePlot_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles picBodePlot.Paint
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        DrawGridLines(e.Graphics)
        DrawPhaseGainCurve(e.Graphics)
    End Sub

#Region "Translate between PID and Equivalent Pole/Zero"
    Private Function PoleZero2Ki() As Integer
        Dim target As Double = MeldaraPIDUC.KiKdForZeros(MeldaraPIDUC.CodeValue(PoleZero2Kp(), 12), nudZero1.Value, nudZero2.Value)(0)
        Return MeldaraPIDUC.NearestCode(Function(code) MeldaraPIDUC.CodeValue(code, 22), target, 63)
    End Function

    Private Function PoleZero2Kd() As Integer
        Dim target As Double = MeldaraPIDUC.KiKdForZeros(MeldaraPIDUC.CodeValue(PoleZero2Kp(), 12), nudZero1.Value, nudZero2.Value)(1)
        Return MeldaraPIDUC.NearestCode(Function(code) MeldaraPIDUC.CodeValue(code, 9), target, 63)
    End Function

    Private Function PoleZero2Kpole1() As Integer
        Return MeldaraPIDUC.NearestCode(Function(code) MeldaraPIDUC.PoleFrequency(code, 24000000), nudPole1.Value * 1000, 15)
    End Function

    Private Function PoleZero2Kpole2() As Integer
        Return MeldaraPIDUC.NearestCode(Function(code) MeldaraPIDUC.PoleFrequency(code, 12000000), nudPole2.Value * 1000, 15)
    End Function

    ''' <summary>
    ''' Register code of an effective Kp code: the inverse of ModifyKp.
    ''' </summary>
    Private Function ScaleUpKp(ByVal value As Integer) As Integer
        Return Math.Min(value + 63 - ModifyKp(63), 63)
    End Function

    ''' <summary>
    ''' Register code of an effective Kd code: the inverse of ModifyKd.
    ''' </summary>
    Private Function ScaleUpKd(ByVal value As Integer) As Integer
        Return Math.Min(value + 63 - ModifyKd(63), 63)
    End Function

    ''' <summary>
    ''' Register code of an effective pole code: the inverse of ModifyKpoles.
    ''' </summary>
    Private Function ScaleUpKpole(ByVal value As Integer) As Integer
        Return Math.Max(value - ModifyKpoles(0), 0)
    End Function

    Private Sub Pid2Gain()
        CalculateKp()
        SetValue(nudPoleZeroGain, 20 * Log10(Kp))
    End Sub

    Private Sub Pid2Zero()
        CalculateKp()
        CalculateKi()
        CalculateKd()
        Dim zeros() As Double = MeldaraPIDUC.ZerosOf(Kp, ki, Kd)
        SetValue(nudZero1, zeros(0))
        SetValue(nudZero2, zeros(1))
    End Sub

    Private Sub Pid2Pole1()
        CalculateKpole1()
        SetValue(nudPole1, lpf1 / 1000)
    End Sub

    Private Sub Pid2Pole2()
        CalculateKpole2()
        SetValue(nudPole2, lpf2 / 1000)
    End Sub
#End Region

End Class
