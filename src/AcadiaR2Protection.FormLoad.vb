' Restores saved settings when the form loads, then refreshes the summary, and refreshes it again
' whenever another tab is selected.
Partial Public Class AcadiaR2Protection
    Inherits System.Windows.Forms.Form

  Private Sub ProtectionForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Call RestoreSettings()
    Call UpdateSummary()
  End Sub

  Private Sub tbcProtection_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbcProtection.SelectedIndexChanged
    Call UpdateSummary()
  End Sub

End Class
