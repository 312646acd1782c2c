' The PMBus command controls: choosing a command in PMBusCommandUC shows its control, and a value
' written through the control reads back from the chip, here the dongle stand-in's Manhattan chip
' (or another family's) whose loop answers at PMBus address 0x40. One test per kind of control.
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
            ' The encoder gives the low byte first, as the decoder takes it: 1.75 V is 0x01C0.
            Dim bytes As Byte() = c.Value2LinearDataFormat(1.75, "Manhattan")
            Assert.Equal(New Byte() {&HC0, 1}, bytes)
            Assert.Equal(1.75F, c.LinearDataFormat2Value(bytes(0), bytes(1), "Manhattan"))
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

    ' Salem (as Baxter) shows VOUT_OV_FAULT_LIMIT from its 3-bit OVP_THRESH field, (n + 1) x 50 mV:
    ' the editor sets that field on the chip and reads it back.
    <Fact>
    Public Sub SalemOvFaultLimitSetsTheThresholdThePanelShows()
        Using host As New Form
            Dim c As C40UC = ShowCommand(Of C40UC)(host, "VOUT_OV_FAULT_LIMIT", "IR35201", "Salem:0x4D")
            c.nudVout.Value = 0.2D
            c.btnWrite.PerformClick()
            Device(0).Buffer(SalemRegisterList.Salem.OVP_THRESH.Address) = "00"
            c.nudVout.Value = 0
            c.btnRead.PerformClick()
            Assert.Equal(0.2D, c.nudVout.Value)
            Assert.Equal("0.200 V", PMBusDecode(&H40, {0, 0}))
        End Using
    End Sub

    ' Option 2, respond to OPERATION only, in the Manhattan editor and in the other families' one.
    <Fact>
    Public Sub OnOffConfigOperationOnlyWritesAByteThatReadsBack()
        Dim option2ReadsBack = Sub(setting As ComboBox, write As Button, read As Button)
                                   setting.SelectedIndex = 1
                                   write.PerformClick()
                                   setting.SelectedIndex = 0
                                   read.PerformClick()
                                   Assert.Equal(1, setting.SelectedIndex)
                               End Sub
        Using host As New Form
            Dim m As C02MUC = ShowCommand(Of C02MUC)(host, "ON_OFF_CONFIG")
            option2ReadsBack(m.cboOnOffConfigSetting, m.btnWrite, m.btnRead)
        End Using
        Using host As New Form
            Dim c As C02UC = ShowCommand(Of C02UC)(host, "ON_OFF_CONFIG", "IR35201", "Salem:0x4D")
            option2ReadsBack(c.cboOnOffConfigSetting, c.btnWrite, c.btnRead)
        End Using
    End Sub

    ' Opened again, the Baxter editor shows the OVP_THRESH field the chip holds, as its Read does.
    <Fact>
    Public Sub BaxterOvFaultLimitOpensShowingTheThreshold()
        Using host As New Form
            Dim c As C40UC = ShowCommand(Of C40UC)(host, "VOUT_OV_FAULT_LIMIT", "IR3580", "Baxter:0x47")
            c.nudVout.Value = 0.25D
            c.btnWrite.PerformClick()
            c.btnRead.PerformClick()
            Dim uc As PMBusCommandUC = DirectCast(c.Parent, PMBusCommandUC)
            uc.SetPMBusCommand("VOUT_COMMAND")
            uc.SetPMBusCommand("VOUT_OV_FAULT_LIMIT")
            Assert.Equal(0.25D, c.nudVout.Value)
        End Using
    End Sub

    ' Option 2 read from the chip shows its stop mode from the last bit; the Manhattan editor, which
    ' offers Hard Stop only, warns of a soft stop as for options 3 and 4.
    <Fact>
    Public Sub OnOffConfigOperationOnlyReadShowsTheStopMode()
        Using host As New Form
            Dim c As C02UC = ShowCommand(Of C02UC)(host, "ON_OFF_CONFIG", "IR35201", "Salem:0x4D")
            pmbWriteByte(&H80, 2, &H1A)
            c.btnRead.PerformClick()
            Assert.Equal("Soft Stop", c.cboStopMode.Text)
            pmbWriteByte(&H80, 2, &H1B)
            c.btnRead.PerformClick()
            Assert.Equal("Hard Stop", c.cboStopMode.Text)
        End Using
        Using host As New Form
            Dim m As C02MUC = ShowCommand(Of C02MUC)(host, "ON_OFF_CONFIG")
            pmbWriteByte(&H80, 2, &H1A)
            Assert.Contains("Soft Stop is not supported", MessagesDuring(Sub() m.btnRead.PerformClick()).Single())
        End Using
    End Sub

    ' VOUT_SCALE_LOOP, read only on Salem, is written on a RockyR2 shown after it.
    <Fact>
    Public Sub RockyScaleLoopWritesAfterASalemLoop()
        Using host As New Form
            Dim c As C29UC = ShowCommand(Of C29UC)(host, "VOUT_SCALE_LOOP", "IR35201", "Salem:0x4D")
            Dim uc As PMBusCommandUC = DirectCast(c.Parent, PMBusCommandUC)
            Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", "0x10:RockyR2:0x52:0x40:2")
            Assert.True(OpenUsbDevice())
            Device(0) = New DeviceClass("IRPS5401R2", False)
            Device(0).LoopNumber(0).PMBusAddress = &H40
            uc.LoadPMBusCommand("RockyR2 Switcher")
            uc.AdjustCommand()
            uc.SetPMBusCommand("VOUT_SCALE_LOOP")
            c.rad0p5.Checked = True
            c.btnWrite.PerformClick()
            c.rad1.Checked = True
            c.btnRead.PerformClick()
            Assert.True(c.rad0p5.Checked)
        End Using
    End Sub

    ' Evsanor's MFR_MODEL is a 3-byte block: the A-Z list shows the bytes last read, as the 123
    ' list does.
    <Fact>
    Public Sub EvsanorMfrModelShowsTheReadBlockInTheSortedList()
        Using host As New Form
            Dim c As C01MUC = ShowCommand(Of C01MUC)(host, "OPERATION")
            Dim uc As PMBusCommandUC = DirectCast(c.Parent, PMBusCommandUC)
            Device(0) = New DeviceClass("IR35221", False)
            Dim index As Integer = CommandName2Index(0, 0, "MFR_MODEL")
            For i As Integer = 0 To 2
                Device(0).LoopNumber(0).PMBusReadBuffer(index, i + 2) = &H12 * (i + 1)
            Next
            uc.LoadPMBusCommandSorted("Evsanor Switcher")
            uc.SetPMBusCommand("MFR_MODEL")
            Assert.Equal("362412", uc.Controls.OfType(Of C9AUC)().Single(Function(x) x.Visible).txtMFRModel.Text)
        End Using
    End Sub

    ' A cleared mask field is left out of the write; the other masks are still written.
    <Fact>
    Public Sub SmbalertMaskWritesTheOtherMasksWhenOneIsCleared()
        Using host As New Form
            Dim c As C1BUC = ShowCommand(Of C1BUC)(host, "SMBALERT_MASK")
            c.txtVoutMask.Text = ""
            c.txtCmlMask.Text = "C0"
            c.btnWrite.PerformClick()
            c.txtCmlMask.Text = "00"
            c.btnRead.PerformClick()
            Assert.Equal("C0", c.txtCmlMask.Text)
        End Using
    End Sub

    ' At Manhattan's exponent -8, 0.999 V rounds to the count 256, which is 1 V.
    <Fact>
    Public Sub VoutMaxWritesAValueThatRoundsToTheNextByte()
        Using host As New Form
            Dim c As C24UC = ShowCommand(Of C24UC)(host, "VOUT_MAX")
            c.nudVoutMax.Value = 0.999D
            c.btnWrite.PerformClick()
            c.nudVoutMax.Value = 0
            c.btnRead.PerformClick()
            Assert.Equal(1D, c.nudVoutMax.Value)
        End Using
    End Sub

    ' Baxter's droop is an 11-bit signed mantissa at exponent -7, so 9 mOhm is written as the
    ' largest one, 1023/128 mOhm.
    <Fact>
    Public Sub VoutDroopAboveTheMantissaWritesTheLargestDroop()
        Using host As New Form
            Dim c As C28UC = ShowCommand(Of C28UC)(host, "VOUT_DROOP", "IR3580", "Baxter:0x47")
            c.nudVoutDroop.Value = 9D
            c.btnWrite.PerformClick()
            c.nudVoutDroop.Value = 0
            c.btnRead.PerformClick()
            Assert.Equal(7.992D, Math.Round(c.nudVoutDroop.Value, 3))
        End Using
    End Sub

    ' Runs job and returns the message of each message box it showed (Mono's form keeps it in
    ' msgbox_text), closing them.
    Friend Shared Function MessagesDuring(job As Action) As List(Of String)
        Dim found As New List(Of String)
        Using poll As New Timer With {.Interval = 50}
            AddHandler poll.Tick, Sub(sender, e)
                                      For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.GetType().Name.Contains("MessageBox")).ToList()
                                          found.Add(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box))
                                          box.Close()
                                      Next
                                  End Sub
            poll.Start()
            job()
        End Using
        Return found
    End Function

    ' A device on the dongle (by default a Manhattan) at I2C address 0x10, its first loop at PMBus
    ' address 0x40 and selected, and the command panel with the full command list, as the loop
    ' panel sets it up; then the command is chosen.
    Private Shared Function ShowCommand(Of T As Control)(host As Form, command As String, Optional part As String = "IR38060", Optional chip As String = "Manhattan:0x34") As T
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", "0x10:" & chip & ":0x40")
        OnlineMode = True
        Assert.True(OpenUsbDevice())
        Device.Clear()
        Device.Add(New DeviceClass(part, False))
        Device(0).i2cAddress = &H10
        Device(0).LoopNumber(0).PMBusAddress = &H40
        TotalDevice = 1
        SelectedDeviceIndex = 0
        SelectedLoopIndex = 0
        ShowBasicCommandOnly = False
        Dim uc As New PMBusCommandUC
        host.Controls.Add(uc)
        host.Show()
        uc.LoadPMBusCommand(Device(0).Family)
        uc.AdjustCommand()
        uc.SetPMBusCommand(command)
        Return uc.Controls.OfType(Of T)().Single(Function(c) c.Visible)
    End Function
End Class
