''' <summary>
''' The CSV export button of the decoder, beside "Export to Excel File".
''' </summary>
Partial Class ManhattanRegMapDecoder

    Friend WithEvents btnExport As New Button With {.Text = "Export to CSV File", .BackColor = Color.White, .Size = New Size(106, 30), .Location = New Point(122, 516)}

    Private Sub AddExportButton(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        btnExport.Font = btnExportToXLS.Font
        Me.Controls.Add(btnExport)
    End Sub

End Class
