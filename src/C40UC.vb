''' <summary>
''' VOUT_OV_FAULT_LIMIT: the layout, data format and reads/writes of C5EUC (POWER_GOOD_ON) with its own command code.
''' </summary>
Public Class C40UC
    Inherits C5EUC

    Private Const Help As String = "The VOUT_OV_FAULT_LIMIT command sets the output voltage, measured at the sense pins, that causes an output overvoltage fault. The data bytes are two bytes formatted according to the setting of VOUT_MODE."

    Public Sub New()
        CommandCode = cmdVOUT_OV_FAULT_LIMIT
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
