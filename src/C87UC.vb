''' <summary>
''' READ_EOUT (READ_EOUT): 6 data bytes, read only, in the plain layout of C10UC.
''' </summary>
Public Class C87UC
    Inherits C10UC

    Public Sub New()
        CommandCode = cmdREAD_EOUT
        NumberOfBytes = 6
        Writable = False
        HelpText = "The READ_EOUT command returns the output energy accumulator, its rollover count and the sample count. Data bytes shown in hex."
    End Sub
End Class
