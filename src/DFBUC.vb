''' <summary>
''' POWER_STAGE_VENDOR_ID (FB): 1 data byte, read only, in the plain layout of DD2UC.
''' </summary>
Public Class DFBUC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HFB
        Writable = False
        HelpText = "POWER_STAGE_VENDOR_ID returns the vendor ID of the power stages. One data byte, shown in hex."
    End Sub
End Class
