''' <summary>
''' Lets the user pick one configuration entry from a combo box that starts on its first item. OK
''' stores the chosen index in SelectedMicIndex and closes the form.
''' </summary>
Public Class AcadieR0MicFileSelector

    Private _selectedIndex As Integer
    Public ReadOnly Property SelectedMicIndex() As Integer
        Get
            Return _selectedIndex
        End Get
    End Property

    Private Sub AcadieR0MicFileSelector_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cboConfigSelector.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        _selectedIndex = cboConfigSelector.SelectedIndex()
        Me.Close()
    End Sub
End Class
