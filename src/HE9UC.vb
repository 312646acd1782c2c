''' <summary>
''' MFR_IOUT_MAX_1: the layout, data format and reads/writes of HF0UC (MFR_IOUT_MAX_8) with its own command code.
''' </summary>
Public Class HE9UC
    Inherits HF0UC

    Private Const Help As String = "Sets or reads the IOUT1_MAX (peak current) capability of the VRD 1-phase configuration."

    Public Sub New()
        CommandCode = &HE9
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
