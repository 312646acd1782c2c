''' <summary>
''' Utilities tab of the Salem device panel: one tile (icon, header and subheader) per Salem
''' utility form, on the tiles of ManhattanUtilitiesUC. A click on any
''' part of a tile opens that tool's form as a dialog for the selected device.
''' </summary>
Public Class SalemUtilitiesUC
    Inherits ManhattanUtilitiesUC

    Public Sub New()
        MyBase.New({"Config Checker", "Data Logger", "Programmer", "Register Map Decoder", "Security"},
                   {"Check the configuration against a VR standard", "Log telemetry to a .csv file", "Program the MTP configuration", "Decoded register list, export to Excel", "Lock and protect the configuration"},
                   {My.Resources.CheckI2C, My.Resources.SaveAs, My.Resources.ProgramDevice, My.Resources.ReadRegister, My.Resources.SalemProtectAll},
                   New Func(Of Form)() {Function() New SalemChecker, Function() New SalemDataLogger, Function() New SalemProgrammer, Function() New SalemRegMapDecoder, Function() New SalemSecurity})
    End Sub

End Class
