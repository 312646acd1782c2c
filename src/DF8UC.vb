''' <summary>
''' IOUT_PEAK (F8): 2 data bytes, read only, in the plain layout of DD2UC.
''' </summary>
Public Class DF8UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HF8
        NumberOfBytes = 2
        Writable = False
        HelpText = "IOUT_PEAK returns the highest output current measured. Two data bytes, shown in hex."
    End Sub
End Class
