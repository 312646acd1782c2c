''' <summary>
''' STATUS_MFR_SPECIFIC (STATUS_MFR_SPECIFIC): 1 data byte, read only, in the plain layout of DD2UC.
''' </summary>
Public Class H80UC
    Inherits DD2UC

    Public Sub New()
        CommandCode = cmdSTATUS_MFR_SPECIFIC
        Writable = False
        HelpText = "STATUS_MFR_SPECIFIC returns the manufacturer specific status bits. One data byte, shown in hex."
    End Sub
End Class
