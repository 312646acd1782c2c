''' <summary>
''' Shows the bitmap passed to UpdatePicture; closing clears the wizard's designWizardDiagram so the
''' next click builds a new window.
''' </summary>
Public Class RockyR2DesignWizardDeviceDiagram
    Public Sub UpdatePicture(ByVal picture As Bitmap)
        Me.picDeviceMode.BackgroundImage = picture
    End Sub

    Private Sub RockyR2DesignWizardDeviceDiagram_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        RockyR2DesignWizard.designWizardDiagram = Nothing
    End Sub
End Class
