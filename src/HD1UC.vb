''' <summary>
''' SVID_IOUT_SCALE (D1): 1 data byte, in the plain layout of DD2UC.
''' </summary>
Public Class HD1UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HD1
        HelpText = "SVID_IOUT_SCALE sets the scale of the output current reported over SVID. One data byte, shown in hex."
    End Sub
End Class
