''' <summary>
''' command E0h (E0): 2 data bytes, in the plain layout of DD2UC.
''' </summary>
Public Class HE0UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HE0
        NumberOfBytes = 2
        HelpText = "Manufacturer specific command E0h. Two data bytes, shown in hex."
    End Sub
End Class
