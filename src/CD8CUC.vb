''' <summary>
''' MASK_STATUS_WORD (MASK_STATUS_WORD): 2 data bytes, in the plain layout of C10UC.
''' </summary>
Public Class CD8CUC
    Inherits C10UC

    Public Sub New()
        CommandCode = cmdMASK_STATUS_WORD
        NumberOfBytes = 2
        HelpText = "MASK_STATUS_WORD masks the bits of STATUS_WORD from asserting SALERT: a 1 masks the bit. Two data bytes, shown in hex."
    End Sub
End Class
