''' <summary>
''' VIN_OV_FAULT_RESPONSE: the layout, data format and reads/writes of C41UC (VOUT_OV_FAULT_RESPONSE) with its own command code.
''' </summary>
Public Class C56UC
    Inherits C41UC

    Private Const Help As String = "The VIN_OV_FAULT_RESPONSE command tells the device what to do in response to an input overvoltage fault: ignore it, or shut down."

    Public Sub New()
        CommandCode = cmdVIN_OV_FAULT_RESPONSE
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
