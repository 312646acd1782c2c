''' <summary>
''' Design Tools tab of the ManhattanSVIDR1 device panel: the Design Wizard tile (SvidR1Wizard or
''' PvidR1Wizard), the configuration checker, the Iout telemetry correction tool and its
''' correction-factor dialog.
''' </summary>
Public Class ManhattanSVIDR1DesignToolsUC
    Inherits ManhattanUtilitiesUC

    Public Sub New()
        MyBase.New({"Design Wizard", "Config Checker", "Iout Telemetry Correction", "Iout Correction Factor"},
                   {"Step-by-step guide to designing a complete VR", "Check the configuration against the rules of the part", "Correct the Iout telemetry slope and program it", "Enter the project and its Iout correction factor"},
                   {My.Resources.Mode, My.Resources.CheckI2C, My.Resources.ProgramDevice, My.Resources.Edit},
                   New Func(Of Form)() {Function() ManhattanSVIDDesignToolsUC.DesignWizardForm(), Function() New ManhattanSVIDR1Checker, Function() New IoutTelemetryCorrectionTool, Function() New ManhattanSVIDR1IoutTemeletryCorrectionFactor})
    End Sub

End Class
