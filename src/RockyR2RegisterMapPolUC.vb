''' <summary>
''' Reduced RockyR2 register map shown to users without a licence: the field tree, read/write all
''' and config files, without the word access by address.
''' </summary>
Public Class RockyR2RegisterMapPolUC
    Inherits RockyR2RegisterMapUC

    Public Sub New()
        MyBase.New()
        pnlRegisterRW.Visible = False
    End Sub

End Class
