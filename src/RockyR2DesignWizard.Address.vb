Partial Public Class RockyR2DesignWizard

    ''' <summary>
    ''' Shows the addresses the part answers on, the base addresses plus the address offset, as two
    ''' hex digits after the panel's "0x" labels: base 0x40 with offset 0xA shows "4A".
    ''' </summary>
    Private Sub UpdateActualAddress()
        lblActualI2CAddr.Text = Hex(nudI2cAddress.Value + nudAddrOffset.Value).PadLeft(2, "0"c)
        lblActualPMBusAddr.Text = Hex(nudPMBusAddress.Value + nudAddrOffset.Value).PadLeft(2, "0"c)
    End Sub

End Class
