''' <summary>
''' Dialog whose OK button sets DialogResult to OK and closes it, so ShowDialog returns OK.
''' </summary>
Public Class ManhattanSVIDR1IoutTemeletryCorrectionFactor


    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
End Class
