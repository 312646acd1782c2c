''' <summary>
''' PMBUS_SVID_OFFSET (D5): 1 data byte, in the plain layout of DD2UC.
''' </summary>
Public Class DD5UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HD5
        HelpText = "PMBUS_SVID_OFFSET sets an offset added to the SVID output voltage target. One data byte, shown in hex."
    End Sub
End Class
