''' <summary>
''' IOUT_CAL_GAIN: the layout, data format and reads/writes of C39UC (IOUT_CAL_OFFSET) with its own command code.
''' </summary>
Public Class C38UC
    Inherits C39UC

    Private Const Help As String = "The IOUT_CAL_GAIN command sets the ratio of the voltage at the current sense inputs to the sensed current, in milliohms. It has 2 data bytes in 11 Bit Linear Format."

    Public Sub New()
        CommandCode = cmdIOUT_CAL_GAIN
        Label13.Text = "mOhm"
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
