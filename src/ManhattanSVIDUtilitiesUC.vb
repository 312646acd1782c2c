''' <summary>
''' Utilities tab of the ManhattanSVID device panel: configuration comparator, device status and
''' register-map decoder.
''' </summary>
Public Class ManhattanSVIDUtilitiesUC
    Inherits ManhattanUtilitiesUC

    Public Sub New()
        MyBase.New({"Configuration Comparator", "Device Status", "Register Map Decoder"},
                   {"Compare two register maps from device or files", "Live voltage, current, temperature and faults", "Decoded register list, export to Excel"},
                   {My.Resources.CheckI2C, My.Resources.BoardStatusA, My.Resources.SaveAs},
                   New Func(Of Form)() {Function() New ManhattanSVIDComparator, Function() New ManhattanSVIDDeviceStatus, Function() New ManhattanRegMapDecoder})
    End Sub

End Class
