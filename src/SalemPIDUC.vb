''' <summary>
''' PID / Bode panel of one Salem loop (0 is loop 1, 1 is loop 2), hosted by SalemPID: the Meldara
''' PID panel, which restores its Kp, Ki, Kd, poles, loadline and Fsw from the Salem registers
''' when the selected device is a Salem.
''' </summary>
Public Class SalemPIDUC
    Inherits MeldaraPIDUC

    Public Sub New(ByVal loopNo As Integer)
        MyBase.New(loopNo)
    End Sub

End Class
