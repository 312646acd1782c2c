''' <summary>
''' Help of the Salem Loadline &amp; NTC form: the family help that opens the Loadline &amp; NTC
''' help document.
''' </summary>
Public Class SalemLoadlineNTCHelp
    Inherits AcadiaLoadlineNTCHelp
End Class
