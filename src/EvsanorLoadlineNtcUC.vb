''' <summary>
''' One loop's page of the Evsanor Loadline &amp; NTC form: loadline (the loop's VOUT_DROOP, kept in
''' the register as mOhm / 5 × 256), NTC thermistor network, current sensing by inductor DCR or by
''' RdsOn, and the AVP bandwidth. loopNo is 1 for loop 0 and 2 for loop 1. The form reads the
''' controls back into the device's loop settings and writes the droop register.
''' </summary>
Public Class EvsanorLoadlineNtcUC
    Inherits LoadlineNtcPageUC

    Private ReadOnly _loopNumber As Integer

    ''' <summary>
    ''' AVP bandwidth in kHz, stored by the form as the loop's AVPBW.
    ''' </summary>
    Public ReadOnly Property LLAvpBW() As Single
        Get
            Return CSng(nudAvpBW.Value)
        End Get
    End Property

    Public Sub New(ByVal loopNo As Integer)
        _loopNumber = loopNo
        Me.Size = New Size(671, 400)
        Dim loadline As GroupBox = AddGroup("Loadline", 10, 10, 320, 90)
        AddField(loadline, "Loadline (mOhm)", nudLoadline, 0, 0, 10, 2)
        AddField(loadline, "AVP Bandwidth (kHz)", nudAvpBW, 1, 0, 2000, 0)
        AddNtcAndSense(110)
        RestoreSettings()
    End Sub

    Private Sub RestoreSettings()
        RestoreLoopSettings(_loopNumber - 1)
        If _loopNumber = 1 Then
            SetValue(nudLoadline, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L0_CMD_VOUT_DROOP) * 5 / 256)
        Else
            SetValue(nudLoadline, GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1.L1_CMD_VOUT_DROOP) * 5 / 256)
        End If
        SenseMode_CheckedChanged(Nothing, Nothing)
    End Sub

End Class
