''' <summary>
''' PID / Bode panel of one Salem loop (0 is loop 1, 1 is loop 2), hosted by SalemPID: the Meldara
''' PID panel, which restores its Kp, Ki, Kd, poles, loadline and Fsw from the Salem registers
''' when the selected device is a Salem.
''' </summary>
Public Class SalemPIDUC
    Inherits MeldaraPIDUC

    Private ReadOnly salemLoop As Integer

    Public Sub New(ByVal loopNo As Integer)
        MyBase.New(loopNo)
        salemLoop = loopNo
        For Each nud In New NumericUpDown() {nudKp, nudKi, nudKd, nudKpole1, nudKpole2}
            AddHandler nud.ValueChanged, AddressOf TuneSalemRegister
        Next
    End Sub

    ''' <summary>
    ''' Real Time Tuning: the Meldara panel writes only Meldara registers, so the changed Salem code
    ''' goes into the image here and, when the link is up, to the chip.
    ''' </summary>
    Private Sub TuneSalemRegister(ByVal sender As Object, ByVal e As EventArgs)
        If Not chkTuningOn.Checked OrElse Device(SelectedDeviceIndex).Family <> "Salem" Then Exit Sub
        Dim regs() As stRegisterList = {SalemRegisterList.Salem.LOOP_1_KP, SalemRegisterList.Salem.LOOP_1_KI, SalemRegisterList.Salem.LOOP_1_KD, SalemRegisterList.Salem.LOOP_1_KPOLE1, SalemRegisterList.Salem.LOOP_1_KPOLE2}
        If salemLoop <> 0 Then regs = {SalemRegisterList.Salem.LOOP_2_KP, SalemRegisterList.Salem.LOOP_2_KI, SalemRegisterList.Salem.LOOP_2_KD, SalemRegisterList.Salem.LOOP_2_KPOLE1, SalemRegisterList.Salem.LOOP_2_KPOLE2}
        Dim reg As stRegisterList = regs(Array.IndexOf(New Object() {nudKp, nudKi, nudKd, nudKpole1, nudKpole2}, sender))
        UpdateRegisterValue(reg, CInt(DirectCast(sender, NumericUpDown).Value))
        If Device(SelectedDeviceIndex).i2cOK = 2 Then i2cWriteRegister(reg.Address)
    End Sub

End Class
