''' <summary>
''' CAPABILITY (CAPABILITY): 1 data byte, read only, in the plain layout of C10UC.
''' </summary>
Public Class C19UC
    Inherits C10UC

    Public Sub New()
        CommandCode = cmdCAPABILITY
        Writable = False
        HelpText = "The CAPABILITY command returns the PMBus features the device supports: bit 7 packet error checking, bits 6:5 the maximum bus speed, bit 4 SMBALERT. One data byte, shown in hex."
    End Sub
End Class
