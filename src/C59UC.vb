''' <summary>
''' VIN_UV_FAULT_LIMIT: the layout, data format and reads/writes of C58UC (VIN_UV_WARN_LIMIT) with its own command code.
''' </summary>
Public Class C59UC
    Inherits C58UC

    Private Const Help As String = "The VIN_UV_FAULT_LIMIT command sets the input voltage, in volts, that causes an input undervoltage fault. It has 2 data bytes in 11 Bit Linear Format."

    Public Sub New()
        CommandCode = cmdVIN_UV_FAULT_LIMIT
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
