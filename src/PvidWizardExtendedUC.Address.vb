Partial Public Class PvidWizardExtendedUC

    ''' <summary>
    ''' Shows the addresses the part answers on: the base addresses plus the hex offset typed in
    ''' txtAddrOffset, so base 0x40 with offset "A" shows "0x4A".
    ''' </summary>
    Private Sub UpdateActualAddress()
        lblActualI2CAddr.Text = "0x" & Hex(nudI2cAddress.Value + CType(UtilityModule.Hex2Int(txtAddrOffset.Text), Byte)).PadLeft(2, "0"c)
        lblActualPMBusAddr.Text = "0x" & Hex(nudPMbusAddress.Value + CType(UtilityModule.Hex2Int(txtAddrOffset.Text), Byte)).PadLeft(2, "0"c)
    End Sub

    ''' <summary>
    ''' Only hex digits and backspace are accepted as typed keys, as in the SVID wizard.
    ''' </summary>
    Private Sub txtAddrOffset_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtAddrOffset.KeyPress
        If e.KeyChar <> ChrW(Keys.Back) AndAlso Not UtilityModule.isHex(e.KeyChar) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' "Check VID Table": the table of VID codes with their 5 mV and 10 mV voltages.
    ''' </summary>
    Private Sub btnVIDTable_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnVIDTable.Click
        Using table As New VIDTable
            table.ShowDialog()
        End Using
    End Sub

End Class
