''' <summary>
''' SVID_PWR_IN_OFFSET (FA): 1 data byte, in the plain layout of DD2UC.
''' </summary>
Public Class DFAUC
    Inherits DD2UC

    Public Sub New()
        CommandCode = &HFA
        HelpText = "SVID_PWR_IN_OFFSET sets an offset applied to the input power reported over SVID. One data byte, shown in hex."
    End Sub
End Class
