' The PMBus command controls: choosing a command in PMBusCommandUC shows its control, and a value
' written through the control reads back from the chip, here the dongle stand-in's Manhattan chip
' whose loop answers at PMBus address 0x40. One test per kind of control.
Public Class PMBusCommandTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
        OpenUsbDevice()
    End Sub

    <Fact>
    Public Sub OperationRadioButtonsWriteAByteThatReadsBack()
        Using host As New Form
            Dim c As C01MUC = ShowCommand(Of C01MUC)(host, "OPERATION")
            c.radMarginHighIgnoreFault.Checked = True
            c.btnWrite.PerformClick()
            c.radOn.Checked = True
            c.btnRead.PerformClick()
            Assert.True(c.radMarginHighIgnoreFault.Checked)
        End Using
    End Sub

    ' The plain layout shows a command's bytes in hex, or a Linear11 value in its unit.
    <Fact>
    Public Sub ThePlainLayoutWritesHexAndLinear11ValuesThatReadBack()
        Using host As New Form
            Dim c As C10UC = ShowCommand(Of C10UC)(host, "WRITE_PROTECT")
            c.txtValue.Text = "40"
            c.btnWrite.PerformClick()
            c.txtValue.Text = "00"
            c.btnRead.PerformClick()
            Assert.Equal("40", c.txtValue.Text)

            Dim uc As PMBusCommandUC = host.Controls.OfType(Of PMBusCommandUC)().Single()
            uc.SetPMBusCommand("OT_FAULT_LIMIT")
            Dim t As C10UC = uc.Controls.OfType(Of C4FUC)().Single()
            Assert.True(t.Visible)
            t.txtValue.Text = "125"
            t.btnWrite.PerformClick()
            t.txtValue.Text = "0"
            t.btnRead.PerformClick()
            Assert.Equal("125", t.txtValue.Text)
        End Using
    End Sub

    <Fact>
    Public Sub VoutCommandWritesALinear16VoltageThatReadsBack()
        Using host As New Form
            Dim c As C21UC = ShowCommand(Of C21UC)(host, "VOUT_COMMAND")
            c.nudVout.Value = 1.5D
            c.btnWrite.PerformClick()
            c.nudVout.Value = 0
            c.btnRead.PerformClick()
            Assert.Equal(1.5D, c.nudVout.Value)
        End Using
    End Sub

    <Fact>
    Public Sub VinOnWritesALinear11VoltageThatReadsBack()
        Using host As New Form
            Dim c As C35UC = ShowCommand(Of C35UC)(host, "VIN_ON")
            c.nudVinOn.Value = 10.5D
            c.btnWrite.PerformClick()
            c.nudVinOn.Value = 0
            c.btnRead.PerformClick()
            Assert.Equal(10.5D, c.nudVinOn.Value)
        End Using
    End Sub

    <Fact>
    Public Sub MfrModelWritesABlockThatReadsBack()
        Using host As New Form
            Dim c As C9AUC = ShowCommand(Of C9AUC)(host, "MFR_MODEL")
            c.txtMFRModel.Text = "A5"
            c.btnWrite.PerformClick()
            c.txtMFRModel.Text = "00"
            c.btnRead.PerformClick()
            Assert.Equal("A5", c.txtMFRModel.Text)
        End Using
    End Sub

    ' Both Manhattan responses: the Manhattan editor offers them, writes them and reads them back
    ' as the panel's decoder names them.
    <Fact>
    Public Sub ManhattanOcFaultResponseWritesAResponseThatReadsBack()
        Using host As New Form
            Dim c As C47MUC = ShowCommand(Of C47MUC)(host, "IOUT_OC_FAULT_RESPONSE")
            c.radHCForever.Checked = True
            c.btnWrite.PerformClick()
            c.radShutdown.Checked = True
            c.btnRead.PerformClick()
            Assert.True(c.radHCForever.Checked)
            Assert.Equal(c.radHCForever.Text, PMBusDecode(&H47, {pmbReadByte(&H80, &H47)}))
        End Using
    End Sub

    ' A Manhattan device on the dongle, its loop selected, and the command panel with the full
    ' command list, as the loop panel sets it up; then the command is chosen.
    Private Shared Function ShowCommand(Of T As Control)(host As Form, command As String) As T
        Assert.True(DongleTests.OpenDongleWithManhattan())
        Device.Clear()
        Device.Add(New DeviceClass("IR38060", False))
        TotalDevice = 1
        SelectedDeviceIndex = 0
        SelectedLoopIndex = 0
        ShowBasicCommandOnly = False
        Dim uc As New PMBusCommandUC
        host.Controls.Add(uc)
        host.Show()
        uc.LoadPMBusCommand("Manhattan")
        uc.AdjustCommand()
        uc.SetPMBusCommand(command)
        Return uc.Controls.OfType(Of T)().Single(Function(c) c.Visible)
    End Function
End Class
