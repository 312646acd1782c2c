''' <summary>
''' VOUT_LOADLINE_DROOP (D8): 1 data byte, in the plain layout of DD2UC.
''' </summary>
Public Class DD8UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HD8
        HelpText = "VOUT_LOADLINE_DROOP sets the load line (droop) of the output voltage. One data byte, shown in hex."
    End Sub
End Class
