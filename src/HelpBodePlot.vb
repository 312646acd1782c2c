''' <summary>
''' Help of the PID / Bode plot forms (Baxter, Comanche, Katahdin, Salem, Meldara): opens the PID
''' Bode plot help document when shown, as the Loadline &amp; NTC help does for its document.
''' </summary>
Public Class HelpBodePlot
    Inherits System.Windows.Forms.Form

    Private Sub HelpBodePlot_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        LaunchHelpFile(AcadiaR2HelpDocuments.PIDBodePlot)
        Me.Close()
    End Sub

End Class
