''' <summary>
''' MFR_VBOOT_SET (E7): 2 data bytes, in the plain layout of DD2UC.
''' </summary>
Public Class HE7UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HE7
        NumberOfBytes = 2
        HelpText = "MFR_VBOOT_SET sets the boot voltage of the output. Two data bytes, shown in hex."
    End Sub
End Class
