''' <summary>
''' TON_MAX_FAULT_LIMIT: the layout, data format and reads/writes of C61UC (TON_RISE) with its own command code.
''' </summary>
Public Class C62UC
    Inherits C61UC

    Private Const Help As String = "The TON_MAX_FAULT_LIMIT command sets the upper limit, in milliseconds, on how long the output may take from the start of its rise to enter the regulation band. A value of 0 disables the limit. It has 2 data bytes in 11 Bit Linear Format."

    Public Sub New()
        CommandCode = cmdTON_MAX_FAULT_LIMIT
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
