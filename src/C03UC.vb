''' <summary>
''' CLEAR_FAULTS: the layout, data format and reads/writes of C15UC (STORE_USER_ALL) with its own command code.
''' </summary>
Public Class C03UC
    Inherits C15UC

    Private Const Help As String = "The CLEAR_FAULTS command clears all fault and warning bits that are set in the status registers, and releases SALERT. It is write only and has no data bytes."

    Public Sub New()
        CommandCode = cmdCLEAR_FAULTS
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
