Imports System.Globalization
Imports System.IO
Imports System.Reflection

' Board design files: a design that Save Board Design writes opens again with Open Board Design
' (MainForm's SaveDesign and LoadDesignFile). The file names the culture its numbers are written
' in; here one with a decimal comma.
Public Class DesignFileTests

    <Fact>
    Public Sub ASavedDesignOpensAgainWithTheSameDevices()
        Dim designFile As String = Path.GetTempFileName()
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim culture As CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("de-DE")
        Try
            Using f As New MainForm
                f.Show()
                f.AddDevice("IR38060", True)
                f.AddDevice("IR35212R1", True)
                Device(0).DeviceText = "IBC"
                Device(0).i2cAddress = &H12
                Device(1).Buffer(&H21) = "5A"
                Device(1).TOBnudOCP = 12.5F
                GetType(MainForm).GetMethod("SaveDesign", flags).Invoke(f, {designFile})
                f.AddDevice("IRPS5401R2", True)
                Device(1).Buffer(&H21) = "00"
                Device(1).TOBnudOCP = 0

                GetType(MainForm).GetMethod("LoadDesignFile", flags).Invoke(f, {designFile})
                Assert.Equal(2, TotalDevice)
                Assert.Equal("Manhattan", Device(0).Family)
                Assert.Equal("IBC", Device(0).DeviceText)
                Assert.Equal(CByte(&H12), Device(0).i2cAddress)
                Assert.Equal("AcadiaR1", Device(1).Family)
                Assert.Equal("5A", Device(1).Buffer(&H21))
                Assert.Equal(12.5F, Device(1).TOBnudOCP)
                Dim board As TreeNode = f.trvDeviceMgr.Nodes("Board")
                Assert.Equal(2, board.Nodes.Count)
                Assert.Equal("IBC::i2c x12", board.Nodes(0).Text)
                f.Text = f.Text.Replace("*", "")
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        File.Delete(designFile)
    End Sub

    ' An Evsanor image is 3072 bytes, as Acadia's: the design keeps it whole and the device
    ' opened from it shows its panel.
    <Fact>
    Public Sub AnEvsanorDesignKeepsItsWholeImage()
        Dim designFile As String = Path.GetTempFileName()
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Using f As New MainForm
            f.Show()
            f.AddDevice("IR35221", True)
            Device(0).Buffer(&HBFF) = "5A"
            GetType(MainForm).GetMethod("SaveDesign", flags).Invoke(f, {designFile})
            GetType(MainForm).GetMethod("LoadDesignFile", flags).Invoke(f, {designFile})
            Assert.Equal("5A", Device(0).Buffer(&HBFF))
            f.trvDeviceMgr.SelectedNode = f.trvDeviceMgr.Nodes("Board").Nodes(0)
            Assert.Single(AllControls(f).OfType(Of EvsanorDeviceUC)())
            f.Text = f.Text.Replace("*", "")
        End Using
        File.Delete(designFile)
    End Sub

    ' A version 3 design file holds an Acadia image as 192 rows of 16 bytes, as Save Board Design
    ' writes it: the device opens with its whole image. A preset row of the Baxter after it takes
    ' the Baxter's own registers.
    <Fact>
    Public Sub AVersion3AcadiaDesignOpensWithItsWholeImage()
        Dim designFile As String = Path.GetTempFileName()
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim rows = Enumerable.Repeat(String.Join(" ", Enumerable.Repeat("00", 16)), 191).ToList()
        rows.Add(String.Join(" ", Enumerable.Repeat("00", 15)) & " 5A")
        Dim baxter = Enumerable.Repeat(String.Join(" ", Enumerable.Repeat("5A", 16)), 16)
        File.WriteAllLines(designFile, {"// IXLAVO GardeTo Design File - Version 3", "Board : Test", "//", "// DeviceClass",
                                        "Family: Acadia", "PartNumber: IR35212", "i2cAddress: 16", "Buffer:"}.Concat(rows).Concat(
                                       {"// LoopClass1", "LoopText: Loop A", "// LoopClass2", "LoopText: Loop B",
                                        "// DeviceClass", "Family: Baxter", "PartNumber: IR3580", "i2cAddress: 8", "Buffer:"}).Concat(baxter).Concat(
                                       {"// LoopClass1", "PresetATA:", "1 2 3 4 5 6"}).Concat(Enumerable.Repeat("   ", 9)).Concat(
                                       {"// LoopClass2", "LoopText: Loop B"}))
        Using f As New MainForm
            f.Show()
            Assert.Empty(PMBusCommandTests.MessagesDuring(Sub() GetType(MainForm).GetMethod("LoadDesignFile", flags).Invoke(f, {designFile})))
            Assert.Equal(2, TotalDevice)
            Assert.Equal("5A", Device(0).Buffer(&HBFF))
            Assert.Equal("Loop B", Device(0).LoopNumber(1).LoopText)
            Assert.Equal(GetRegisterValue(1, BaxterRegisterList.Baxter.LOOP_1_FC_P), Device(1).LoopNumber(0).PresetATAs(0).P)
            Assert.NotEqual(0, Device(1).LoopNumber(0).PresetATAs(0).P)
            f.Text = f.Text.Replace("*", "")
        End Using
        File.Delete(designFile)
    End Sub

    ' A version 4 design whose device lacks its loop section, or has a line that cannot be read,
    ' tells so, shows a status panel for each device it did read and leaves the program's
    ' culture as it was, whatever culture the file names.
    <Fact>
    Public Sub ABrokenVersion4DesignTellsItsErrorAndKeepsTheCulture()
        Dim designFile As String = Path.GetTempFileName()
        Dim flags As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance
        Dim culture As CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
        Dim head = {"// IXLAVO GardeTo Design File - Version 4", "// Culture de-DE,", "Board : Test", "//", "// DeviceClass", "PartNumber: IR38060"}
        Try
            Using f As New MainForm
                f.Show()
                File.WriteAllLines(designFile, head.Concat({"i2cAddress: 16", "//"}))
                Dim shown = PMBusCommandTests.MessagesDuring(Sub() GetType(MainForm).GetMethod("LoadDesignFile", flags).Invoke(f, {designFile}))
                Assert.Contains(shown, Function(m) m.Contains("does not contain a LoopClass1"))
                Assert.Single(AllControls(f).OfType(Of DeviceStatusUC)())
                Assert.Equal("en-US", Threading.Thread.CurrentThread.CurrentCulture.Name)
                File.WriteAllLines(designFile, head.Concat({"Junk", "//"}))
                shown = PMBusCommandTests.MessagesDuring(Sub() GetType(MainForm).GetMethod("LoadDesignFile", flags).Invoke(f, {designFile}))
                Assert.Contains(shown, Function(m) m.Contains("error on line: Junk"))
                Assert.Equal("en-US", Threading.Thread.CurrentThread.CurrentCulture.Name)
                f.Text = f.Text.Replace("*", "")
            End Using
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
        File.Delete(designFile)
    End Sub
End Class
