''' <summary>
''' MFR_PIN_MAX (A3): 1 data byte, read only, in the plain layout of DD2UC.
''' </summary>
Public Class HA3UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HA3
        Writable = False
        HelpText = "MFR_PIN_MAX returns the maximum input power of the device. One data byte, shown in hex."
    End Sub
End Class
