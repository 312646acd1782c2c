''' <summary>
''' Utilities tab of the Comanche device panel: one tile (icon, header and subheader) per Comanche
''' utility form, on the tiles of ManhattanUtilitiesUC. A click on any
''' part of a tile opens that tool's form as a dialog for the selected device.
''' </summary>
Public Class ComancheUtilitiesUC
    Inherits ManhattanUtilitiesUC

    Public Sub New()
        MyBase.New({"Config Checker", "Programmer", "Register Map Decoder", "Security"},
                   {"Check the configuration against a VR standard", "Program the MTP configuration", "Decoded register list, export to Excel", "Lock and protect the configuration"},
                   {My.Resources.CheckI2C, My.Resources.ProgramDevice, My.Resources.ReadRegister, My.Resources.ComancheProtectConfiguration},
                   New Func(Of Form)() {Function() New ComancheChecker, Function() New ComancheProgrammer, Function() New ComancheRegMapDecoder, Function() New ComancheSecurity})
    End Sub

End Class
