''' <summary>
''' PHASE_CONFIG (E4): 1 data byte, in the plain layout of DD2UC.
''' </summary>
Public Class HE4UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HE4
        HelpText = "PHASE_CONFIG sets the number of active phases of the loop. One data byte, shown in hex."
    End Sub
End Class
