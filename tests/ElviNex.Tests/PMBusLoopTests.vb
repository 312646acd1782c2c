Imports System.IO
Imports System.Reflection

' The PMBus loop panel: Save Config writes the loop's PMBus settings to a file and Load Config
' brings them back into the device (PMBusLoopUC's SavePMBusConfigPMBS and LoadPMBusConfigPMBS).
Public Class PMBusLoopTests

    <Fact>
    Public Sub ASavedConfigLoadsBackTheSameSettings()
        Dim saved As String = Path.GetTempFileName(), again As String = Path.GetTempFileName()
        OpenUsbDevice()
        Device.Clear()
        Device.Add(New DeviceClass("IR38060", False))
        TotalDevice = 1
        SelectedDeviceIndex = 0
        SelectedLoopIndex = 0
        Using host As New Form
            Dim panel As New PMBusLoopUC
            host.Controls.Add(panel)
            host.Show()
            For i As Integer = 0 To 255
                Device(0).Buffer(i) = Hex(i Mod 200).PadLeft(2, "0"c)
            Next
            panel.btnReadOnce.PerformClick()
            panel.SavePMBusConfigPMBS(saved)

            For i As Integer = 0 To 255
                Device(0).Buffer(i) = "00"
            Next
            panel.btnReadOnce.PerformClick()
            panel.SavePMBusConfigPMBS(again)
            Assert.NotEqual(File.ReadAllText(saved), File.ReadAllText(again))

            GetType(PMBusLoopUC).GetMethod("LoadPMBusConfigPMBS", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(panel, {New OpenFileDialog With {.FileName = saved}})
            panel.SavePMBusConfigPMBS(again)
            Assert.Equal(File.ReadAllText(saved), File.ReadAllText(again))
            panel.btnReadOnce.PerformClick()
            panel.SavePMBusConfigPMBS(again)
            Assert.Equal(File.ReadAllText(saved), File.ReadAllText(again))
        End Using
        File.Delete(saved)
        File.Delete(again)
    End Sub
End Class
