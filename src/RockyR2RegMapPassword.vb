' Dialog that shows a caller-supplied label, and OK closes it with DialogResult.OK.
Imports System.Windows.Forms

Public Class RockyR2RegMapPassword
    Sub New(ByVal LabelString As String)
        InitializeComponent()
        lblPasswordString.Text = LabelString
    End Sub
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnOK.Click
        DialogResult = DialogResult.OK
        Close()
    End Sub
End Class
