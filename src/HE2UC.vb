''' <summary>
''' SECOND_LAST_SVID_CMD: the layout, data format and reads/writes of HE1UC (LAST_SVID_CMD) with its own command code.
''' </summary>
Public Class HE2UC
    Inherits HE1UC

    Private Const Help As String = "Reads the SVID command and data received before the last one (the first and second entries of the SVID command log on the later revisions)."

    Public Sub New()
        CommandCode = &HE2
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
