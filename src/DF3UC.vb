''' <summary>
''' PHASE_SHED_CONTROL (F3): 1 data byte, in the plain layout of DD2UC.
''' </summary>
Public Class DF3UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HF3
        HelpText = "PHASE_SHED_CONTROL sets how phases are shed and added with the load. One data byte, shown in hex."
    End Sub
End Class
