''' <summary>
''' READ_VIN: the layout, data format and reads/writes of C89UC (READ_IIN) with its own command code.
''' </summary>
Public Class C88UC
    Inherits C89UC

    Private Const Help As String = "The READ_VIN command returns the input voltage in volts. The two data bytes are formatted in the 11 Bit Linear Data format."

    Public Sub New()
        CommandCode = cmdREAD_VIN
        Unit = " V"
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
