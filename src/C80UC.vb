''' <summary>STATUS_MFR_SPECIFIC (80h), read only, in the layout of C7AUC.</summary>
Public Class C80UC
    Inherits C7AUC

    Public Sub New()
        CommandCode = cmdSTATUS_MFR_SPECIFIC
        StatusName = "MFR_SPECIFIC"
    End Sub
End Class
