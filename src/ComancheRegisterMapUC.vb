''' <summary>
''' Register map of a Comanche device: the Katahdin register map with the Comanche field table
''' (ComancheDesignerReg, addresses in hex) and the Comanche MTP regions.
''' </summary>
Public Class ComancheRegisterMapUC
    Inherits KatahdinRegisterMapUC

    Protected Overrides Function RegisterTable() As String(,)
        Return ComancheRegisterDesigner.ComancheDesignerReg
    End Function

    Protected Overrides Function RegionColor(ByVal address As Integer) As Color
        Select Case address
            Case 0 To Comanche.MtpTrimEnd
                Return Color.Khaki
            Case Comanche.MtpUserStart To Comanche.MtpUserEnd
                Return Color.PeachPuff
            Case Comanche.MtpMfrStart To Comanche.MtpMfrEnd
                Return Color.LightBlue
            Case Comanche.MtpReadOnlyStart To Comanche.MtpReadOnlyEnd
                Return Color.BurlyWood
            Case Comanche.MtpReadWriteStart To Comanche.MtpReadWriteEnd
                Return Color.LightSteelBlue
        End Select
        Return Color.WhiteSmoke
    End Function

End Class
