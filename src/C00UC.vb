''' <summary>
''' PAGE (PAGE): 1 data byte, in the plain layout of C10UC.
''' </summary>
Public Class C00UC
    Inherits C10UC

    Public Sub New()
        CommandCode = cmdPAGE
        HelpText = "The PAGE command selects the output (loop) that later paged commands address. One data byte, shown in hex."
    End Sub
End Class
