''' <summary>
''' Help of the Baxter Loadline &amp; NTC form: the Loadline &amp; NTC help document, as for the other
''' families.
''' </summary>
Public Class BaxterLoadlineNTCHelp
    Inherits AcadiaLoadlineNTCHelp

End Class
