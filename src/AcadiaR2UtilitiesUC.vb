''' <summary>
''' Utilities tab of the AcadiaR2 device panel (tiles of AcadiaDesignToolsUC). The comparator is
''' shown through its default instance, which its two comparator panels report to.
''' </summary>
Public Class AcadiaR2UtilitiesUC
    Inherits AcadiaDesignToolsUC

    Protected Overrides Function HeaderString() As String()
        Return New String() {"Configuration Checker", "Configuration Comparator", "Device Status"}
    End Function

    Protected Overrides Function SubHeaderString() As String()
        Return New String() {"Check the registers against a board preset and fix them", "Compare the device, a config file and a multi-image file", "Live status of both loops"}
    End Function

    Protected Overrides Function Icon() As Image()
        Return New Image() {My.Resources.CheckI2C, My.Resources.ReadRegister, My.Resources.BoardStatusA}
    End Function

    Protected Overrides Sub OpenTool(ByVal index As Integer)
        Select Case index
            Case 0
                ShowTool(New AcadiaR2Checker)
            Case 1
                My.Forms.AcadiaR2Comparator.ShowDialog()
                My.Forms.AcadiaR2Comparator.Dispose()
            Case 2
                ShowTool(New AcadiaR2DeviceStatus)
        End Select
    End Sub

End Class
