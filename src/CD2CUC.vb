''' <summary>
''' GAMER_COMMAND (D2h) of Comanche: two data bytes, write only, in the plain layout of C10UC.
''' </summary>
Public Class CD2CUC
    Inherits C10UC

    Public Sub New()
        CommandCode = cmdGAMER_COMMAND
        NumberOfBytes = 2
        HelpText = "GAMER_COMMAND is a write only command with two data bytes, entered in hex."
    End Sub

    ''' <summary>A write-only command has nothing to read: only the icons are cleared.</summary>
    Public Shadows Sub UpdateUC()
        picRead.Image = Nothing
        picWrite.Image = Nothing
        btnRead.Visible = False
    End Sub
End Class
