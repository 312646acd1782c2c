''' <summary>
''' VOUT_OV_FAULT_LIMIT: the layout, data format and reads/writes of C5EUC (POWER_GOOD_ON) with its own command code.
''' </summary>
Public Class C40MUC
    Inherits C5EUC

    Private Const Help As String = "The VOUT_OV_FAULT_LIMIT command sets the output voltage that causes an output overvoltage fault. It has 2 data bytes in unsigned binary format with an implied exponent of -8; the range and resolution depend on VOUT_SCALE_LOOP."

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
