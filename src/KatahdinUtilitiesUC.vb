''' <summary>
''' Utilities tab of the Katahdin device panel: one tile (icon, header and subheader) per Katahdin
''' utility form, on the tiles of ManhattanUtilitiesUC. A click on any
''' part of a tile opens that tool's form as a dialog for the selected device.
''' </summary>
Public Class KatahdinUtilitiesUC
    Inherits ManhattanUtilitiesUC

    Public Sub New()
        MyBase.New({"Config Checker", "Data Logger", "Device Status", "Programmer", "Register Map Decoder", "Security"},
                   {"Check the configuration against a VR standard", "Log telemetry to a .csv file", "Live status, fail codes and clear faults", "Program the OTP configuration", "Decoded register list, export to Excel", "Lock and protect the configuration"},
                   {My.Resources.CheckI2C, My.Resources.SaveAs, My.Resources.ClearAlarm, My.Resources.ProgramDevice, My.Resources.ReadRegister, My.Resources.Katahdin_Protection_All},
                   New Func(Of Form)() {Function() New KatahdinChecker, Function() New KatahdinDataLogger, Function() New KatahdinDeviceStatus, Function() New KatahdinProgrammer, Function() New KatahdinRegMapDecoder, Function() New KatahdinSecurity})
    End Sub

End Class
