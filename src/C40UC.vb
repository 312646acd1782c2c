''' <summary>
''' VOUT_OV_FAULT_LIMIT: the layout, data format and reads/writes of C5EUC (POWER_GOOD_ON) with its own command code.
''' Baxter and Salem keep the limit in their 3-bit OVP_THRESH register field, (n + 1) × 50 mV, which
''' the loop panel shows, so for them opening, Read and Write go to that field.
''' </summary>
Public Class C40UC
    Inherits C5EUC

    Private Const Help As String = "The VOUT_OV_FAULT_LIMIT command sets the output voltage, measured at the sense pins, that causes an output overvoltage fault. The data bytes are two bytes formatted according to the setting of VOUT_MODE."

    Public Sub New()
        CommandCode = cmdVOUT_OV_FAULT_LIMIT
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub

    ''' <summary>
    ''' Picks Baxter's OVP_THRESH field for Baxter devices and Salem's for any other family; callers
    ''' use it only in their Baxter and Salem cases.
    ''' </summary>
    Private Function OvpThresh() As stRegisterList
        If Device(SelectedDeviceIndex).Family = "Baxter" Then Return BaxterRegisterList.Baxter.OVP_THRESH
        Return SalemRegisterList.Salem.OVP_THRESH
    End Function

    Protected Overrides Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Select Case Device(SelectedDeviceIndex).Family
            Case "Baxter", "Salem"
                ' Clears the write icon so that only this read's result is shown.
                picWrite.Image = Nothing
                ' A zero return shows the Ok icon. The 3-bit field n becomes (n + 1) × 0.05 V, so
                ' n = 3 shows 0.2 V.
                If ReadRegister(SelectedDeviceIndex, OvpThresh()) = 0 Then
                    picRead.Image = My.Resources.Ok
                    SetValue(nudVout, (GetRegisterValue(SelectedDeviceIndex, OvpThresh()) + 1) * 0.05)
                Else
                    picRead.Image = My.Resources.Close
                End If
            ' Other families use C5EUC's two-byte read.
            Case Else
                MyBase.btnRead_Click(sender, e)
        End Select
    End Sub

    Protected Overrides Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Select Case Device(SelectedDeviceIndex).Family
            Case "Baxter", "Salem"
                picRead.Image = Nothing
                ' Inverts the read mapping and clamps the result to the field's 0..7 range. 0.2 V
                ' gives 4 - 1 = 3, and 0.6 V gives 11, which is clamped to 7 (0.4 V).
                If WriteRegister(SelectedDeviceIndex, OvpThresh(), Math.Min(7, Math.Max(0, CInt(nudVout.Value * 20) - 1))) = 0 Then
                    picWrite.Image = My.Resources.Ok
                Else
                    picWrite.Image = My.Resources.Close
                End If
            Case Else
                MyBase.btnWrite_Click(sender, e)
        End Select
    End Sub

    Public Overrides WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            ' The base update runs first. For Baxter and Salem, its value in nudVout is then
            ' replaced by the OVP_THRESH field's value.
            MyBase.UpdateUC = value
            Select Case Device(SelectedDeviceIndex).Family
                Case "Baxter", "Salem"
                    SetValue(nudVout, (GetRegisterValue(SelectedDeviceIndex, OvpThresh()) + 1) * 0.05)
            End Select
        End Set
    End Property
End Class
