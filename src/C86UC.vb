''' <summary>
''' READ_EIN (READ_EIN): 6 data bytes, read only, in the plain layout of C10UC.
''' </summary>
Public Class C86UC
    Inherits C10UC

    Public Sub New()
        CommandCode = cmdREAD_EIN
        NumberOfBytes = 6
        Writable = False
        HelpText = "The READ_EIN command returns the input energy accumulator, its rollover count and the sample count. Data bytes shown in hex."
    End Sub
End Class
