''' <summary>
''' MASK_STATUS_TEMP (MASK_STATUS_TEMP): 1 data byte, in the plain layout of C10UC.
''' </summary>
Public Class CD9CUC
    Inherits C10UC

    Public Sub New()
        CommandCode = cmdMASK_STATUS_TEMP
        HelpText = "MASK_STATUS_TEMP masks the bits of STATUS_TEMPERATURE from asserting SALERT: a 1 masks the bit. One data byte, shown in hex."
    End Sub
End Class
