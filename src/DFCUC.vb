''' <summary>
''' PEAK_IOUT_WITH_VOUT (FC): 4 data bytes, read only, in the plain layout of DD2UC.
''' </summary>
Public Class DFCUC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HFC
        NumberOfBytes = 4
        Writable = False
        HelpText = "PEAK_IOUT_WITH_VOUT returns the peak output current together with the output voltage at that moment. Four data bytes, shown in hex."
    End Sub
End Class
