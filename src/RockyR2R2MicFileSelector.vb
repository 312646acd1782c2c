''' <summary>
''' Dialog that preselects the first combo entry on load and stores the chosen index only when OK is
''' clicked; closing any other way leaves SelectedMicIndex at 0.
''' </summary>
Public Class RockyR2R2MicFileSelector
    Private _selectedIndex As Integer
    Public ReadOnly Property SelectedMicIndex As Integer
        Get
            Return _selectedIndex
        End Get
    End Property

    Private Sub RockyR2MicFileSelector_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cboConfigSelector.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        _selectedIndex = cboConfigSelector.SelectedIndex
        Me.Close()
    End Sub
End Class
