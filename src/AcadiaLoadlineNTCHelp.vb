''' <summary>
''' Help of the Loadline &amp; NTC form: opens the family's Loadline &amp; NTC help document when shown.
''' </summary>
Public Class AcadiaLoadlineNTCHelp
    Inherits System.Windows.Forms.Form

    Private Sub AcadiaLoadlineNTCHelp_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        LaunchHelpFile(AcadiaR2HelpDocuments.LoadlineNTC)
        Me.Close()
    End Sub

End Class
