' Part of the wizard form that stores PMBus words as two hex-string bytes in the selected device's
' buffer using a fixed exponent of -8, reruns auto-generation of Vout or Vin values for every loop
' when a follow checkbox becomes checked, and reloads settings from the buffers on request.
Partial Public Class RockyR2VoutVinAdvancedDesignWizard
    Inherits System.Windows.Forms.Form

#Region "Common Functions"
    ''' <summary>
    ''' Encode and set two bytes in the buffers
    ''' </summary>
    Private Sub EncodeLinear16Value(ByVal loopIndex As Integer, ByVal pmbusCommand As Integer, ByVal value As Single)
        Dim bufferIndex As Integer
        Dim bufferHi, bufferLo As Byte

        Dim exp As Single
        Dim mant As Single

        ' Each loop gets a 1024-entry block, with commands starting 512 in and two entries per
        ' command; loopIndex 0, command 33 gives 1602.
        bufferIndex = (loopIndex + 1) * 1024 + 512 + (pmbusCommand * 2)

        exp = -8
        ' Scaling by 256 means 1.2 becomes 307.2, rounded to 307, so the high byte is 1 and the
        ' low byte is 51 ("33"); mantissas outside 0 to 65535 make CByte throw.
        mant = value / 2 ^ exp
        bufferHi = CByte(Math.Round(mant) \ 256)
        bufferLo = CByte(Math.Round(mant) Mod 256)

        ' The low byte sits at the lower index and the high byte at the next one.
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex + 1) = Hex(bufferHi).PadLeft(2, "0")
        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(bufferIndex) = Hex(bufferLo).PadLeft(2, "0")
    End Sub
#End Region

#Region "Permanent"

#End Region

#Region "Loop: SWITCHER_A"

#End Region

#Region "Loop: SWITCHER_B"

#End Region

#Region "Loop: SWITCHER_C"

#End Region

#Region "Loop: SWITCHER_D"

#End Region

#Region "Control Signals"

#End Region

#Region "Advanced"

    Private Sub chkFollowAutoValuesVout_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkFollowAutoValuesVout.CheckedChanged
        ' Unchecking leaves the current values unchanged.
        If chkFollowAutoValuesVout.Checked Then
            For i = SWITCHER_A To LoopNum - 1
                AutoGenerateVoutValues(i)
            Next
        End If
    End Sub

    Private Sub chkFollowAutoValuesVin_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkFollowAutoValuesVin.CheckedChanged
        If chkFollowAutoValuesVin.Checked Then
            For i = SWITCHER_A To LoopNum - 1
                AutoGenerateVinValues(i)
            Next
        End If

    End Sub
#End Region

#Region "Final Touch"
    Private Sub btnLoadValuesFromDevice_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadValuesFromDevice.Click
        RestoreSettingsFromBuffers()
    End Sub
#End Region

End Class
