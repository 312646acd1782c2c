Imports System.IO
Imports System.Reflection

' The PMBus loop panel: Save Config writes the loop's PMBus settings to a file and Load Config
' brings them back into the device (PMBusLoopUC's SavePMBusConfigPMBS and LoadPMBusConfigPMBS).
Public Class PMBusLoopTests
    Implements IDisposable

    ' Leaves the bus without chips, and the program offline, for the tests that follow.
    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
        OpenUsbDevice()
        OnlineMode = False
    End Sub

    <Fact>
    Public Sub ASavedConfigLoadsBackTheSameSettings()
        Dim saved As String = Path.GetTempFileName(), again As String = Path.GetTempFileName()
        OpenUsbDevice()
        Using host As New Form
            Dim panel = ShowLoopPanel(host, "IR38060")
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

            LoadConfig(panel, saved)
            panel.SavePMBusConfigPMBS(again)
            Assert.Equal(File.ReadAllText(saved), File.ReadAllText(again))
            panel.btnReadOnce.PerformClick()
            panel.SavePMBusConfigPMBS(again)
            Assert.Equal(File.ReadAllText(saved), File.ReadAllText(again))
            panel.SavePMBusConfigPMBS(saved) ' over the file it was loaded from
        End Using
        File.Delete(saved)
        File.Delete(again)
    End Sub

    ' AcadiaR1 has both loops at one PMBus address, told apart by PAGE: after Load Config, Write All
    ' puts each loop's settings on its own page, also for a loop that was never read.
    <Fact>
    Public Sub WriteAllAfterLoadConfigWritesEachLoopToItsPage()
        Dim config As String = Path.GetTempFileName()
        File.WriteAllLines(config, {"00 PAGE 00", "21 VOUT_COMMAND 0000", "00 PAGE 01", "21 VOUT_COMMAND 3412"})
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", "0x10:AcadiaR1:0x5A:0x40")
        OnlineMode = True
        Assert.True(OpenUsbDevice())
        Using host As New Form
            Dim panel = ShowLoopPanel(host, "IR35212R1")
            panel.AdjustButtonAndSummary()
            LoadConfig(panel, config)
            panel.btnWirteAllPMBus.PerformClick()
        End Using
        Assert.Equal(New Byte() {&H34, &H12}, pmbPageReadWord(&H80, 1, &H21))
        Assert.Equal(New Byte() {0, 0}, pmbPageReadWord(&H80, 0, &H21))
        File.Delete(config)
    End Sub

    ' PAGE runs from 0 to the loop count - 1: PAGE 02 on a two-loop part is refused as too high,
    ' and the file, mended, loads.
    <Fact>
    Public Sub LoadConfigRefusesAPagePastTheLastLoop()
        Dim config As String = Path.GetTempFileName()
        File.WriteAllLines(config, {"00 PAGE 02", "21 VOUT_COMMAND 3412"})
        OpenUsbDevice()
        Using host As New Form
            Dim panel = ShowLoopPanel(host, "IR35212R1")
            Dim load As Action = Sub() LoadConfig(panel, config)
            Assert.Contains("PAGE setting is set higher than available loops", PMBusCommandTests.MessagesDuring(load).Single())
            File.WriteAllLines(config, {"00 PAGE 01", "21 VOUT_COMMAND 3412"})
            Assert.Empty(PMBusCommandTests.MessagesDuring(load))
        End Using
        File.Delete(config)
    End Sub

    ' ManhattanSVIDR1's MFR_MODEL and MFR_REVISION blocks load, and save back, in full.
    <Fact>
    Public Sub ManhattanSvidR1BlocksLoadWhole()
        Dim config As String = Path.GetTempFileName(), saved As String = Path.GetTempFileName()
        File.WriteAllLines(config, {"9A MFR_MODEL 03563412", "9B MFR_REVISION 03030201"})
        OpenUsbDevice()
        Using host As New Form
            Dim panel = ShowLoopPanel(host, "IR38163R1")
            Assert.Empty(PMBusCommandTests.MessagesDuring(Sub() LoadConfig(panel, config)))
            panel.SavePMBusConfigPMBS(saved)
        End Using
        Assert.Contains("9A MFR_MODEL 03563412", File.ReadAllLines(saved))
        Assert.Contains("9B MFR_REVISION 03030201", File.ReadAllLines(saved))
        File.Delete(config)
        File.Delete(saved)
    End Sub

    ' The fault report of an AcadiaR1 loop names the STATUS_WORD bit (CML) and the STATUS_CML bit
    ' behind it, and a later read of a clear status word reports nothing.
    <Fact>
    Public Sub AcadiaFaultsNameTheStatusAndItsDetailAndClearWithTheStatus()
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", "0x10:AcadiaR1:0x5A:0x40")
        OnlineMode = True
        Assert.True(OpenUsbDevice())
        Using host As New Form
            ShowLoopPanel(host, "IR35212R1")
            pmbWrite(0, 0, &H79, New Byte() {&H40, 0})
            pmbWrite(0, 0, &H7E, New Byte() {&H40})
            Assert.Equal(New String() {"CML", "Other Communication Errors"}, PMBusDataGenerator.readDeviceFaults(0, 0))
            pmbWrite(0, 0, &H79, New Byte() {0, 0})
            Assert.Empty(PMBusDataGenerator.readDeviceFaults(0, 0))
        End Using
    End Sub

    ' PHASE_SHED_CONTROL data packs page (2 bits), phase number (3 bits) and phase type (3 bits):
    ' every generated value is a different byte.
    <Fact>
    Public Sub PhaseShedControlDataGivesEachPagePhaseAndTypeItsOwnByte()
        Using host As New Form
            ShowLoopPanel(host, "IR35212R1")
            Device(0).LoopNumber(0).NumberOfPhases = 2
            Dim data As List(Of Byte()) = PMBusDataGenerator.GenerateValidPMBusData(0, 0, New stPMBusCommand(&HF3, "PHASE_SHED_CONTROL", "RW", "1"))
            Assert.Equal(4 * 8 * 2, data.Select(Function(d) d(0)).Distinct().Count())
            Assert.Equal(4 * 8 * 2, data.Count)
        End Using
    End Sub

    ' The part alone on the board, its first loop selected, and the loop panel on the shown host.
    Private Shared Function ShowLoopPanel(host As Form, part As String) As PMBusLoopUC
        Device.Clear()
        Device.Add(New DeviceClass(part, False))
        TotalDevice = 1
        SelectedDeviceIndex = 0
        SelectedLoopIndex = 0
        Dim panel As New PMBusLoopUC
        host.Controls.Add(panel)
        host.Show()
        Return panel
    End Function

    ' Load Config of the panel on the file, as its open dialog hands it over.
    Private Shared Sub LoadConfig(panel As PMBusLoopUC, file As String)
        GetType(PMBusLoopUC).GetMethod("LoadPMBusConfigPMBS", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(panel, {New OpenFileDialog With {.FileName = file}})
    End Sub
End Class
