''' <summary>
''' MFR_VOUT_MAX (A5): 2 data bytes, read only, in the plain layout of DD2UC.
''' </summary>
Public Class HA5UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HA5
        NumberOfBytes = 2
        Writable = False
        HelpText = "MFR_VOUT_MAX returns the maximum output voltage the device can be set to. Two data bytes, shown in hex."
    End Sub
End Class
