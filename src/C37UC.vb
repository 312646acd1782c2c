''' <summary>
''' INTERLEAVE (INTERLEAVE): 2 data bytes, in the plain layout of C10UC.
''' </summary>
Public Class C37UC
    Inherits C10UC

    Public Sub New()
        CommandCode = cmdINTERLEAVE
        NumberOfBytes = 2
        HelpText = "The INTERLEAVE command sets the phase offset of this device relative to the other devices of a group: the group ID, the number of units in the group and this unit's order. Two data bytes, shown in hex."
    End Sub
End Class
