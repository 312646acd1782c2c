''' <summary>
''' IIN_OC_WARN_LIMIT: the layout, data format and reads/writes of C4AUC (IOUT_OC_WARN_LIMIT) with its own command code.
''' </summary>
Public Class C5DUC
    Inherits C4AUC

    Private Const Help As String = "The IIN_OC_WARN_LIMIT command sets the input current, in amperes, that causes an input overcurrent warning. It has 2 data bytes in 11 Bit Linear Format."

    Public Sub New()
        CommandCode = cmdIIN_OC_WARN_LIMIT
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
