''' <summary>
''' MASK_MANUFACTURER (MASK_MANUFACTURER): 1 data byte, in the plain layout of C10UC.
''' </summary>
Public Class CDBCUC
    Inherits C10UC

    Public Sub New()
        CommandCode = cmdMASK_MANUFACTURER
        HelpText = "MASK_MANUFACTURER masks the bits of STATUS_MFR_SPECIFIC from asserting SALERT: a 1 masks the bit. One data byte, shown in hex."
    End Sub
End Class
