''' <summary>
''' Design Wizard tab of the RockyR2 device panel: a tile that opens the step-by-step design wizard.
''' </summary>
Public Class RockyR2DesignWizardUC
    Inherits System.Windows.Forms.UserControl

    Public Sub New()
        RockyrDesignToolsUC.AddTiles(Me, {"Design Wizard"}, {"Step-by-step guide to designing the five outputs"}, {My.Resources.NewDesign}, AddressOf GUIpicBox_Click)
    End Sub

    Private Sub GUIpicBox_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim prompt As MsgBoxResult = MsgBox("WARNING: Disable the device before continuing. Leaving the device enabled while using the Design Wizard may cause issues. Do you wish to continue?", MsgBoxStyle.YesNo)
        If prompt = MsgBoxResult.No Then Exit Sub
        RockyrDesignToolsUC.ShowTool(New RockyR2DesignWizard)
    End Sub

End Class
