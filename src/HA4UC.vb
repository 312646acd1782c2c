''' <summary>
''' MFR_VOUT_MIN (A4): 2 data bytes, read only, in the plain layout of DD2UC.
''' </summary>
Public Class HA4UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HA4
        NumberOfBytes = 2
        Writable = False
        HelpText = "MFR_VOUT_MIN returns the minimum output voltage the device can be set to. Two data bytes, shown in hex."
    End Sub
End Class
