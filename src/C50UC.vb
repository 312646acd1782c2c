''' <summary>
''' OT_FAULT_RESPONSE: the layout, data format and reads/writes of C41UC (VOUT_OV_FAULT_RESPONSE) with its own command code.
''' </summary>
Public Class C50UC
    Inherits C41UC

    Private Const Help As String = "The OT_FAULT_RESPONSE command tells the device what to do in response to an overtemperature fault: ignore it, or shut down."

    Public Sub New()
        CommandCode = cmdOT_FAULT_RESPONSE
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
