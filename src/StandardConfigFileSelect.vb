''' <summary>
''' Centers this dialog over its parent on load, and closes it with an OK result.
''' </summary>
Public Class StandardConfigFileSelect

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Set before Close so that ShowDialog returns OK.
        DialogResult = DialogResult.OK
        Close()
    End Sub

    Private Sub StandardConfigFileSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CenterToParent()

    End Sub
End Class
