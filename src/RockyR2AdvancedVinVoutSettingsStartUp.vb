''' <summary>
''' Records the user's startup choice in a public field, 0 to start from scratch or 1 to load from
''' the device, then closes the form.
''' </summary>
Public Class RockyR2AdvancedVinVoutSettingsStartUp
    ''' <summary>
    ''' Remains 0 if the form closes without either button being clicked.
    ''' </summary>
    Public startupChoice As Integer = 0
    Private Sub btnStartFromScratch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartFromScratch.Click
        startupChoice = 0
        Me.Close()
    End Sub

    Private Sub btnLoadFromDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadFromDevice.Click
        startupChoice = 1
        Me.Close()
    End Sub

End Class
