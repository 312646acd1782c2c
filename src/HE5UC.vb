''' <summary>
''' MFR_OV_LIMIT_OFFSET (E5): 2 data bytes, in the plain layout of DD2UC.
''' </summary>
Public Class HE5UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HE5
        NumberOfBytes = 2
        HelpText = "MFR_OV_LIMIT_OFFSET sets the offset of the output overvoltage limit above the output voltage target. Two data bytes, shown in hex."
    End Sub
End Class
