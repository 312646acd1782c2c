''' <summary>
''' SVI_PMBUS_CONTROL (E8): 1 data byte, in the plain layout of DD2UC.
''' </summary>
Public Class HE8UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HE8
        HelpText = "SVI_PMBUS_CONTROL selects whether the output voltage follows the SVI interface or PMBus commands. One data byte, shown in hex."
    End Sub
End Class
