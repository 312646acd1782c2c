''' <summary>
''' Utilities tab of the Meldara device panel: one tile (icon, header and subheader) per Meldara
''' utility form, on the tiles of ManhattanUtilitiesUC. A click on any
''' part of a tile opens that tool's form as a dialog for the selected device.
''' </summary>
Public Class MeldaraUtilitiesUC
    Inherits ManhattanUtilitiesUC

    Public Sub New()
        MyBase.New({"Config Checker", "Data Logger", "IBM PVID Command", "Programmer", "Register Map Decoder", "Security"},
                   {"Check the configuration against a PVID mode", "Log telemetry to a .csv file", "Send PVID low and high", "Program the OTP configuration", "Decoded register list, export to Excel or .csv", "Lock and protect the configuration"},
                   {My.Resources.CheckI2C, My.Resources.SaveAs, My.Resources.Vout, My.Resources.ProgramDevice, My.Resources.ReadRegister, My.Resources.MeldaraProtectAll},
                   New Func(Of Form)() {Function() New MeldaraChecker, Function() New MeldaraDataLogger, Function() New MeldaraIBMPVID, Function() New MeldaraProgrammer, Function() New MeldaraRegMapDecoder, Function() New MeldaraSecurity})
    End Sub

End Class
