''' <summary>
''' Dialog for choosing a config file. SelectedMicIndex holds the chosen index after OK.
''' </summary>
Public Class AcadiaR2MicFileSelector
    Private _selectedIndex As Integer


    Public ReadOnly Property SelectedMicIndex As Integer
        Get
            Return _selectedIndex
        End Get
    End Property

    Private Sub AcadiaR2MicFileSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combo must already hold at least one item, or setting index 0 throws.
        cboConfigSelector.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Stores the selected index and closes the form.
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The index is stored before Close so it stays readable afterwards.
        _selectedIndex = cboConfigSelector.SelectedIndex
        Me.Close()
    End Sub
End Class
