''' <summary>
''' READ_EFFICIENCY: the layout, data format and reads/writes of C89UC (READ_IIN) with its own command code.
''' </summary>
Public Class CD7UC
    Inherits C89UC

    Private Const Help As String = "The READ_EFFICIENCY command returns the efficiency of the converter in percent. The two data bytes are formatted in the 11 Bit Linear Data format."

    Public Sub New()
        CommandCode = cmdREAD_EFFICIENCY
        Unit = " %"
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
