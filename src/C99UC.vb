''' <summary>
''' MFR_ID: the layout, data format and reads/writes of C9AUC (MFR_MODEL) with its own command code.
''' </summary>
Public Class C99UC
    Inherits C9AUC

    Private Const Help As String = "The MFR_ID command reads or writes the manufacturer's ID, as a block of data bytes shown in hex."

    Public Sub New()
        CommandCode = cmdMFR_ID
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
