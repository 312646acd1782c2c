''' <summary>
''' USER_DATA_01: the layout, data format and reads/writes of C9AUC (MFR_MODEL) with its own command code.
''' </summary>
Public Class CB1UC
    Inherits C9AUC

    Private Const Help As String = "The USER_DATA_01 command stores user data, as a block of data bytes shown in hex."

    Public Sub New()
        CommandCode = cmdUSER_DATA_01
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
