''' <summary>
''' Utilities tab of the M2 device panel: one tile (icon, header and subheader) per M2
''' utility form, on the tiles of ManhattanUtilitiesUC. A click on any
''' part of a tile opens that tool's form as a dialog for the selected device.
''' </summary>
Public Class M2UtilitiesUC
    Inherits ManhattanUtilitiesUC

    Public Sub New()
        MyBase.New({"Config Checker", "NVM Programmer"},
                   {"Check the configuration against a VR standard", "Write the configuration to NVM"},
                   {My.Resources.CheckI2C, My.Resources.ProgramDevice},
                   New Func(Of Form)() {Function() New M2Checker, Function() New M2Programmer})
    End Sub

End Class
