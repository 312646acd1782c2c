''' <summary>
''' VOUT_VALLEY (F7): 2 data bytes, read only, in the plain layout of DD2UC.
''' </summary>
Public Class DF7UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HF7
        NumberOfBytes = 2
        Writable = False
        HelpText = "VOUT_VALLEY returns the lowest output voltage measured. Two data bytes, shown in hex."
    End Sub
End Class
