''' <summary>
''' PMBUS_REVISION (PMBUS_REVISION): 1 data byte, read only, in the plain layout of C10UC.
''' </summary>
Public Class C98UC
    Inherits C10UC

    Public Sub New()
        CommandCode = cmdPMBUS_REVISION
        Writable = False
        HelpText = "The PMBUS_REVISION command returns the revision of the PMBus specification the device complies with: the upper nibble Part I, the lower nibble Part II. One data byte, shown in hex."
    End Sub
End Class
