' Terminator (TERMINATORFPGA test part): its register map, the AcadieR0 page over the Terminator
' designer table, on an added device.
Public Class TerminatorTests
    Implements IDisposable

    ' Leaves the bus without chips, and the program offline, for the tests that follow.
    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
        OpenUsbDevice()
        OnlineMode = False : ForceI2cPMBusOk = False
    End Sub


    ' A field written from the Common tree lands in the image at the designer's address and bits.
    <Fact>
    Public Sub RegisterMapWritesADesignerField()
        UseDevice("TERMINATORFPGA")
        Dim table = TerminatorR0RegisterDesigner.TerminatorR0RegDesigner
        Dim row = Enumerable.Range(0, table.GetLength(0)).First(Function(i) table(i, 0) = "Common" AndAlso CInt(table(i, 6)) >= 3)
        Using host = Hosted(New TerminatorR0RegisterMapUC)
            Dim map = DirectCast(host.Controls(0), TerminatorR0RegisterMapUC)
            map.trvRegisterCommon.SelectedNode = FindNode(map.trvRegisterCommon.Nodes, Function(n) n.Level = 1 AndAlso n.Text = table(row, 2))
            map.nudTreeValue.Value = 5
            map.btnTreeWrite.PerformClick()
        End Using
        Assert.Equal(5, GetWordRegisterValue(0, New stRegisterList(table(row, 3), CInt(table(row, 4)), CInt(table(row, 5)), CInt(table(row, 6)))))
    End Sub

    ' On the dongle stand-in (an FPGA at 0x10): a word written from the word box goes to the chip,
    ' and Read All brings it back into the image after the image was cleared.
    <Fact>
    Public Sub AWordWrittenToTheFpgaReadsBackWithReadAll()
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", "0x10:TerminatorR0:0x5D:0x40")
        UseDevice("TERMINATORFPGA")
        Assert.True(OpenUsbDevice())
        OnlineMode = True : ForceI2cPMBusOk = True
        Using host = Hosted(New TerminatorR0RegisterMapUC)
            Dim map = DirectCast(host.Controls(0), TerminatorR0RegisterMapUC)
            map.txtWordAddress.Text = "24"
            map.txtWordData.Text = "A55A"
            map.btnWordWrite.PerformClick()
            Device(0).Buffer(&H24) = "00" : Device(0).Buffer(&H25) = "00"
            map.btnReadAllRegister.PerformClick()
        End Using
        Assert.Equal("5A", Device(0).Buffer(&H24))
        Assert.Equal("A5", Device(0).Buffer(&H25))
    End Sub

End Class
