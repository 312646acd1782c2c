''' <summary>
''' SVID_IOUT_OFFSET (F9): 1 data byte, in the plain layout of DD2UC.
''' </summary>
Public Class DF9UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HF9
        HelpText = "SVID_IOUT_OFFSET sets an offset applied to the output current reported over SVID. One data byte, shown in hex."
    End Sub
End Class
