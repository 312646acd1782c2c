''' <summary>
''' Register map of an M2 device: the Katahdin register map with the M2 field table, whose
''' addresses are decimal, and the M2 MTP regions.
''' </summary>
Public Class M2RegisterMapUC
    Inherits KatahdinRegisterMapUC

    Protected Overrides Function RegisterTable() As String(,)
        Return M2RegisterDesigner.M2DesignerReg
    End Function

    Protected Overrides Function RowAddress(ByVal row As Integer) As Integer
        Return CInt(reg(row, 4))
    End Function

    Protected Overrides Function RegionColor(ByVal address As Integer) As Color
        Select Case address
            Case 0 To M2.MtpTrimEnd
                Return Color.Khaki
            Case M2.MtpUserStart To M2.MtpUserEnd
                Return Color.PeachPuff
            Case M2.MtpReadOnlyStart To M2.MtpReadOnlyEnd
                Return Color.BurlyWood
            Case M2.MtpReadWriteStart To M2.MtpReadWriteEnd
                Return Color.LightSteelBlue
        End Select
        Return Color.WhiteSmoke
    End Function

End Class
