' Restores saved settings when the form loads, then refreshes the summary at load and again on
' every tab switch.
Partial Public Class AcadieR0Protection
  Inherits System.Windows.Forms.Form

  Private Sub ProtectionForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
    RestoreSettings()
    UpdateSummary()
  End Sub

  Private Sub tbcProtection_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles tbcProtection.SelectedIndexChanged
    UpdateSummary()
  End Sub

End Class
