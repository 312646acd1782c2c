''' <summary>
''' VOUT_PEAK (F6): 2 data bytes, read only, in the plain layout of DD2UC.
''' </summary>
Public Class DF6UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HF6
        NumberOfBytes = 2
        Writable = False
        HelpText = "VOUT_PEAK returns the highest output voltage measured. Two data bytes, shown in hex."
    End Sub
End Class
