''' <summary>
''' One loop's page of the Meldara Loadline &amp; NTC form (loopNo 0 is loop 1, 1 is loop 2):
''' loadline register code and enable, NTC thermistor network, current sensing by inductor DCR or
''' by RdsOn, and the AVP bandwidth. The form reads the controls back into the device's loop
''' settings and writes the loadline registers. SalemLoadlineNTCUC is the same page on the Salem
''' registers.
''' </summary>
Public Class MeldaraLoadlineNTCUC
    Inherits LoadlineNtcPageUC

    Friend WithEvents chkDisableLoadline As New CheckBox
    Private ReadOnly _loopNumber As Integer

    ''' <summary>
    ''' AVP bandwidth in kHz, stored by the form as the loop's AVPBW.
    ''' </summary>
    Public ReadOnly Property AvpBW() As Single
        Get
            Return CSng(nudAvpBW.Value)
        End Get
    End Property

    Public Sub New(ByVal loopNo As Integer)
        _loopNumber = loopNo
        Me.Size = New Size(671, 400)
        Dim loadline As GroupBox = AddGroup("Loadline", 10, 10, 320, 120)
        chkDisableLoadline.Text = "Disable Loadline"
        chkDisableLoadline.Location = New Point(10, 20)
        chkDisableLoadline.AutoSize = True
        loadline.Controls.Add(chkDisableLoadline)
        AddField(loadline, "Loadline (register code)", nudLoadline, 1, 0, 255, 0)
        AddField(loadline, "AVP Bandwidth (kHz)", nudAvpBW, 2, 0, 2000, 0)
        AddNtcAndSense(140)
        RestoreSettings()
    End Sub

    ''' <summary>
    ''' The loop's loadline code and enable registers for the selected device's family.
    ''' </summary>
    Private Function LoadlineRegisters() As stRegisterList()
        Select Case Device(SelectedDeviceIndex).Family
            Case "Salem"
                If _loopNumber = 0 Then Return {SalemRegisterList.Salem.LOOP_1_LL_REG, SalemRegisterList.Salem.LOOP_1_LL_EN}
                Return {SalemRegisterList.Salem.LOOP_2_LL_REG, SalemRegisterList.Salem.LOOP_2_LL_EN}
            Case "MeldaraB"
                If _loopNumber = 0 Then Return {MeldaraBRegisterList.MeldaraB.LOOP_1_LL_REG, MeldaraBRegisterList.MeldaraB.LOOP_1_LL_EN}
                Return {MeldaraBRegisterList.MeldaraB.LOOP_2_LL_REG, MeldaraBRegisterList.MeldaraB.LOOP_2_LL_EN}
            Case Else
                If _loopNumber = 0 Then Return {MeldaraRegisterList.Meldara.LOOP_1_LL_REG, MeldaraRegisterList.Meldara.LOOP_1_LL_EN}
                Return {MeldaraRegisterList.Meldara.LOOP_2_LL_REG, MeldaraRegisterList.Meldara.LOOP_2_LL_EN}
        End Select
    End Function

    Private Sub RestoreSettings()
        ' The form builds a page for loop 2 even on a one-loop device, which has no settings for it.
        If _loopNumber <= UBound(Device(SelectedDeviceIndex).LoopNumber) Then RestoreLoopSettings(_loopNumber)
        Dim registers() As stRegisterList = LoadlineRegisters()
        SetValue(nudLoadline, GetRegisterValue(SelectedDeviceIndex, registers(0)))
        chkDisableLoadline.Checked = GetRegisterValue(SelectedDeviceIndex, registers(1)) = 0
        SenseMode_CheckedChanged(Nothing, Nothing)
    End Sub

    Protected Overrides Sub SenseMode_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkDisableLoadline.CheckedChanged
        nudLoadline.Enabled = Not chkDisableLoadline.Checked
        MyBase.SenseMode_CheckedChanged(sender, e)
    End Sub

End Class
