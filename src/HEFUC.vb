''' <summary>
''' MFR_IOUT_MAX_7: the layout, data format and reads/writes of HF0UC (MFR_IOUT_MAX_8) with its own command code.
''' </summary>
Public Class HEFUC
    Inherits HF0UC

    Private Const Help As String = "Sets or reads the IOUT7_MAX (peak current) capability of the VRD 7-phase configuration."

    Public Sub New()
        CommandCode = &HEF
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
