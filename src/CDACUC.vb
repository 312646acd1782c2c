''' <summary>
''' MASK_STATUS_CML (MASK_STATUS_CML): 1 data byte, in the plain layout of C10UC.
''' </summary>
Public Class CDACUC
    Inherits C10UC

    Public Sub New()
        CommandCode = cmdMASK_STATUS_CML
        HelpText = "MASK_STATUS_CML masks the bits of STATUS_CML from asserting SALERT: a 1 masks the bit. One data byte, shown in hex."
    End Sub
End Class
