''' <summary>
''' MFR_TPGDLY (MFR_TPGDLY): 2 data bytes, in the plain layout of C10UC.
''' </summary>
Public Class CD8UC
    Inherits C10UC

    Public Sub New()
        CommandCode = cmdMFR_TPGDLY
        NumberOfBytes = 2
        HelpText = "MFR_TPGDLY sets the delay between the output reaching regulation and the assertion of PGood. Two data bytes, shown in hex."
    End Sub
End Class
