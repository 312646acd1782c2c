''' <summary>
''' Utilities tab of the AcadieR0 device panel (tiles of AcadiaDesignToolsUC).
''' </summary>
Public Class AcadieR0UtilitiesUC
    Inherits AcadiaDesignToolsUC

    Protected Overrides Function HeaderString() As String()
        Return New String() {"Configuration Checker", "Device Status", "Phase Current Calibration", "Multi-Image Config"}
    End Function

    Protected Overrides Function SubHeaderString() As String()
        Return New String() {"Check the registers against a board preset and fix them", "Live status of both loops", "Per-phase current offset and gain calibration under load", "Load one image of a multi-image config file"}
    End Function

    Protected Overrides Function Icon() As Image()
        Return New Image() {My.Resources.CheckI2C, My.Resources.BoardStatusA, My.Resources._8_Phase, My.Resources.OpenFile}
    End Function

    Protected Overrides Sub OpenTool(ByVal index As Integer)
        Select Case index
            Case 0
                ShowTool(New AcadieR0Checker)
            Case 1
                ShowTool(New AcadieR0DeviceStatus)
            Case 2
                ShowTool(New AcadieR0PhaseCurrentCalibration)
            Case 3
                LoadMicImage()
        End Select
    End Sub

    ''' <summary>
    ''' Picks a .mic file and one of its images (AcadieR0MicFileSelector) and puts that image into
    ''' the selected device; the register map shows it on its next refresh.
    ''' </summary>
    Private Sub LoadMicImage()
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Multi-Image Config files (*.mic)|*.mic|All files (*.*)|*.*"
        ofd.Title = "Open File"
        If ofd.ShowDialog = DialogResult.OK Then
            Dim image() As String = AcadieR0RegisterMapUC.LoadAcadieR0MicFile(ofd.FileName)
            For i As Integer = 0 To Math.Min(image.Length, 3072) - 1
                If image(i) IsNot Nothing Then Device(SelectedDeviceIndex).Buffer(i) = image(i)
            Next
            If image.Length > 0 Then Device(SelectedDeviceIndex).InSync = False
        End If
        ofd.Dispose()
    End Sub

End Class
