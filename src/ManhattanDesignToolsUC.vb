''' <summary>
''' Design Tools tab of the Manhattan device panel: the Design Wizard tile, which opens the
''' Manhattan design wizard (ManhattanDesignWizardOld).
''' </summary>
Public Class ManhattanDesignToolsUC
    Inherits ManhattanUtilitiesUC

    Public Sub New()
        MyBase.New({"Design Wizard"}, {"Step-by-step guide to designing a complete VR"}, {My.Resources.Mode},
                   New Func(Of Form)() {Function() ManhattanSVIDDesignToolsUC.DesignWizardForm()}, Color.FromArgb(251, 176, 65))
    End Sub

End Class
