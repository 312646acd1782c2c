''' <summary>
''' Dialog that preselects the first combo box entry and, on OK, stores the chosen index for
''' SelectedMicIndex before closing. Closing any other way leaves the index at its default of 0.
''' </summary>
Public Class AcadiaR1MicFileSelector

    Private _selectedIndex As Integer
    ReadOnly Property SelectedMicIndex() As Integer
        Get
            Return _selectedIndex
        End Get
    End Property

    Private Sub AcadiaR1MicFileSelector_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboConfigSelector.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        _selectedIndex = cboConfigSelector.SelectedIndex
        Me.Close()
    End Sub
End Class
