''' <summary>STATUS_TEMPERATURE (7Dh), read only, in the layout of C7AUC.</summary>
Public Class C7DUC
    Inherits C7AUC

    Public Sub New()
        CommandCode = cmdSTATUS_TEMPERATURE
        StatusName = "TEMPERATURE"
    End Sub
End Class
