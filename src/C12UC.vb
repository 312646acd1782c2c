''' <summary>
''' RESTORE_DEFAULT_ALL: the layout, data format and reads/writes of C15UC (STORE_USER_ALL) with its own command code.
''' </summary>
Public Class C12UC
    Inherits C15UC

    Private Const Help As String = "The RESTORE_DEFAULT_ALL command copies the default settings of the non-volatile store into the operating memory, replacing the current settings. It is write only and has no data bytes."

    Public Sub New()
        CommandCode = cmdRESTORE_DEFAULT_ALL
        AppendRegularText(txtHelp, Help)
    End Sub

    Public Overrides Sub CustomizeUC()
        MyBase.CustomizeUC()
        txtHelp.Clear()
        AppendRegularText(txtHelp, Help)
    End Sub
End Class
