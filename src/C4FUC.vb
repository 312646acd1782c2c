''' <summary>
''' OT_FAULT_LIMIT (OT_FAULT_LIMIT): 2 data bytes, in the plain layout of C10UC.
''' </summary>
Public Class C4FUC
    Inherits C10UC

    Public Sub New()
        CommandCode = cmdOT_FAULT_LIMIT
        NumberOfBytes = 2
        Linear = True
        Unit = "°C"
        HelpText = "The OT_FAULT_LIMIT command sets the temperature, in degrees Celsius, of the unit at which it should indicate an overtemperature fault. It has 2 data bytes in 11 Bit Linear Format."
    End Sub
End Class
