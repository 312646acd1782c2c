''' <summary>
''' Utilities tab of the RockyR2 device panel: one tile per utility form.
''' </summary>
Public Class RockyR2UtilitiesUC
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        ' The titles, descriptions and images are matched by position, and that order must stay in
        ' step with the Case numbers in GUIpicBox_Click, where 0 is the checker and 3 the data
        ' logger.
        RockyrDesignToolsUC.AddTiles(Me,
            {"Checker", "MIC File Generator", "Programmer", "Data Logger"},
            {"Check a configuration against the 12V/5V profiles", "Build a multi-image config file (.mic)",
             "Program the CNFG, Trim and User images", "Log the device telemetry"},
            {My.Resources.CheckI2C, My.Resources.SaveAs, My.Resources.ProgramDevice, My.Resources.OpenFile},
            AddressOf GUIpicBox_Click)
    End Sub

    Private Sub GUIpicBox_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Each click builds a new tool form; a Tag outside 0 to 3 opens nothing.
        Select Case CInt(sender.Tag)
            Case 0
                RockyrDesignToolsUC.ShowTool(New RockyR2Checker)
            Case 1
                RockyrDesignToolsUC.ShowTool(New RockyR2MultipleConfigFileGenerator)
            Case 2
                RockyrDesignToolsUC.ShowTool(New RockyR2Programmer)
            Case 3
                RockyrDesignToolsUC.ShowTool(New RockyR2DataLogger)
        End Select
    End Sub

End Class
