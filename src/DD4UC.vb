''' <summary>
''' READ_VOUT_TELEMETRY (D4): 2 data bytes, read only, in the plain layout of DD2UC.
''' </summary>
Public Class DD4UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HD4
        NumberOfBytes = 2
        Writable = False
        HelpText = "READ_VOUT_TELEMETRY returns the output voltage as reported over the telemetry interface. Two data bytes, shown in hex."
    End Sub
End Class
