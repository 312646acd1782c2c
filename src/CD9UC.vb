''' <summary>
''' MFR_FCCM (MFR_FCCM): 1 data byte, in the plain layout of C10UC.
''' </summary>
Public Class CD9UC
    Inherits C10UC

    Public Sub New()
        CommandCode = cmdMFR_FCCM
        HelpText = "MFR_FCCM selects forced continuous conduction mode for the loop. One data byte, shown in hex."
    End Sub
End Class
