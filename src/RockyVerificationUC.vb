''' <summary>
''' Verification tab of the Rocky device panel (MOUNTAIN users): tiles of the verification tools.
''' </summary>
Public Class RockyVerificationUC
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        RockyrDesignToolsUC.AddTiles(Me, {"ATB Tests"}, {"Analog test bus and control bus bits"}, {My.Resources.i2cBus}, AddressOf GUIpicBox_Click)
    End Sub

    Private Sub GUIpicBox_Click(ByVal sender As Object, ByVal e As EventArgs)
        Select Case CInt(sender.Tag)
            Case 0
                RockyrDesignToolsUC.ShowTool(New RockyATBTests)
        End Select
    End Sub

End Class
