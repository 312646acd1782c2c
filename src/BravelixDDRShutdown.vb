''' <summary>
''' Polls the board over USB on each timer tick while running and stops itself on a bus error or
''' when the first two bytes left in the buffer are both zero. While the form is open, it turns off
''' the shared board-status check and telemetry updates.
''' </summary>
Public Class BravelixDDRShutdown
    Dim CheckBoardStatusState As Boolean


    ''' <summary>
    ''' The button's text doubles as the run state.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If btnStart.Text = "Start" Then
            lblError.Text = "Reading..."
            btnStart.Text = "Stop"
            btnStart.BackColor = Color.Tomato
            Timer1.Start()
        Else
            lblError.Text = ""
            btnStart.Text = "Start"
            btnStart.BackColor = Color.YellowGreen
            Timer1.Stop()
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim FunctionReturnStatus As Integer = 0

        'read from &C0, reg 0
        UsbIOBuffer(0) = 5
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = 5
        UsbIOBuffer(3) = &HC0
        UsbIOBuffer(4) = 1
        UsbIOBuffer(5) = 1
        UsbIOBuffer(6) = 0
        FunctionReturnStatus = UsbTxRequest(7, 2, 10)

        'read from &60, reg &88
        UsbIOBuffer(0) = 5
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = 5
        UsbIOBuffer(3) = &H60
        UsbIOBuffer(4) = 1
        UsbIOBuffer(5) = 1
        UsbIOBuffer(6) = &H88
        FunctionReturnStatus += UsbTxRequest(7, 2, 10)

        ' The two statuses are summed, so this trips only when their total is positive.
        If FunctionReturnStatus > 0 Then
            lblError.Text = "USB bus error"
            btnStart.Text = "Start"
            btnStart.BackColor = Color.YellowGreen
            Timer1.Stop()
            Exit Sub
        End If
        ' Any nonzero byte here keeps the timer running.
        If UsbIOBuffer(0) = 0 Then
            If UsbIOBuffer(1) = 0 Then
                lblError.Text = "Register 0x88 data read 0"
                btnStart.Text = "Start"
                btnStart.BackColor = Color.YellowGreen
                Timer1.Stop()
                Exit Sub
            End If
        End If

    End Sub

    Private Sub BravelixDDRShutdown_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The flag is saved before clearing, so closing can restore it.
        CheckBoardStatusState = CheckBoardStatus
        CheckBoardStatus = False
        EnableTelemetryUpdate = False
    End Sub

    Private Sub BravelixDDRShutdown_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.FormClosing
        CheckBoardStatus = CheckBoardStatusState
        ' Telemetry follows the restored status flag, not its own earlier value.
        EnableTelemetryUpdate = CheckBoardStatus
    End Sub

End Class
