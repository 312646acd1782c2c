''' <summary>
''' One loop's page of the Comanche PID form: the Baxter PID panel (load model, PID codes, Bode and
''' Zout plots) over the Comanche PID, loadline and switching-period registers. loopIndex is 0 for
''' loop 1 and 1 for loop 2.
''' </summary>
Public Class ComanchePIDUC
    Inherits BaxterPIDUC

    Public Sub New(ByVal loopIndex As Integer)
        MyBase.New(loopIndex + 1)
    End Sub

    Protected Overrides Function PidRegisters(ByVal loopIndex As Integer) As stRegisterList()
        If loopIndex = 0 Then
            Return {Comanche.LOOP_1_KP, Comanche.LOOP_1_KI, Comanche.LOOP_1_KD, Comanche.LOOP_1_KPOLE1, Comanche.LOOP_1_KPOLE2}
        End If
        Return {Comanche.LOOP_2_KP, Comanche.LOOP_2_KI, Comanche.LOOP_2_KD, Comanche.LOOP_2_KPOLE1, Comanche.LOOP_2_KPOLE2}
    End Function

    Protected Overrides Function LoadlineRegisters(ByVal loopIndex As Integer) As stRegisterList()
        If loopIndex = 0 Then Return {Comanche.LOOP_1_LL_REG, Comanche.LOOP_1_LL_EN}
        Return {Comanche.LOOP_2_LL_REG, Comanche.LOOP_2_LL_EN}
    End Function

    Protected Overrides Function LoopSwitchingFrequency(ByVal loopIndex As Integer) As Single
        If loopIndex = 0 Then Return SwitchingFrequencyComanche(GetRegisterValue(SelectedDeviceIndex, Comanche.LOOP_1_SW_PERIOD))
        Return SwitchingFrequencyComanche(GetRegisterValue(SelectedDeviceIndex, Comanche.LOOP_2_SW_PERIOD))
    End Function

End Class
