''' <summary>
''' TON_DELAY: the layout, data format and reads/writes of C61UC (TON_RISE) with its own command code.
''' </summary>
Public Class C60UC
    Inherits C61UC

    Private Const Help As String = "The TON_DELAY command sets the time, in milliseconds, from when a start condition is received until the output voltage starts to rise. It has 2 data bytes in 11 Bit Linear Format."

    Public Sub New()
        CommandCode = cmdTON_DELAY
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
