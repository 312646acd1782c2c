''' <summary>
''' MFR_UV_LIMIT_OFFSET (E6): 2 data bytes, in the plain layout of DD2UC.
''' </summary>
Public Class HE6UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HE6
        NumberOfBytes = 2
        HelpText = "MFR_UV_LIMIT_OFFSET sets the offset of the output undervoltage limit below the output voltage target. Two data bytes, shown in hex."
    End Sub
End Class
