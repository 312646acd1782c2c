''' <summary>
''' MFR_IOUT_MAX_6: the layout, data format and reads/writes of HF0UC (MFR_IOUT_MAX_8) with its own command code.
''' </summary>
Public Class HEEUC
    Inherits HF0UC

    Private Const Help As String = "Sets or reads the IOUT6_MAX (peak current) capability of the VRD 6-phase configuration."

    Public Sub New()
        CommandCode = &HEE
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
