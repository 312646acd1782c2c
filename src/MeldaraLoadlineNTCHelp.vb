''' <summary>
''' Help of the Meldara Loadline &amp; NTC form: the family help that opens the Loadline &amp; NTC
''' help document.
''' </summary>
Public Class MeldaraLoadlineNTCHelp
    Inherits AcadiaLoadlineNTCHelp
End Class
