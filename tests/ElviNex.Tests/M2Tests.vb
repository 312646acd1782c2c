Imports ElviNex.M2RegisterList

' M2 family (IR3541, CHL8225G/8228G, IR3536): its register map (the Katahdin map over the M2 table,
' whose addresses are decimal) and the checker of its Utilities tiles, on an added device.
Public Class M2Tests

    ' Two fields share register 33: writing one through the tree keeps the other.
    <Fact>
    Public Sub RegisterMapWritesAFieldAtItsDecimalAddressKeepingItsNeighbour()
        UseDevice("IR3541")
        UpdateRegisterValue(M2.LOOP_1_KPOLE1, 6)
        Using host = Hosted(New M2RegisterMapUC)
            Dim map = DirectCast(host.Controls(0), M2RegisterMapUC)
            map.trvRegister.SelectedNode = FindNode(map.trvRegister.Nodes, Function(n) n.Text = "loop_1_kpole2")
            map.nudTreeValue.Value = 11
            map.btnTreeWrite.PerformClick()
            Assert.Equal(11, GetRegisterValue(0, M2.LOOP_1_KPOLE2))
            Assert.Equal(6, GetRegisterValue(0, M2.LOOP_1_KPOLE1))
            map.txtRegisterAddress.Text = "21"
            map.btnReadRegister.PerformClick()
            Assert.Equal("6B", map.txtRegisterData.Text)
        End Using
    End Sub

    ' Checker tile: an Icc max below its range is listed with the range's midpoint, and Fix All
    ' writes it.
    <Fact>
    Public Sub CheckerSuggestsTheRangeMidpointAndFixAllWritesIt()
        UseDevice("IR3541")
        UpdateRegisterValue(M2.LOOP_1_ICC_MAX, 5)
        Using tiles As New M2UtilitiesUC, f = DirectCast(tiles.ToolForm(0), M2Checker)
            f.Show()
            f.radVR12.Checked = True
            f.btnCheck.PerformClick()
            Dim row = RowOf(f.lvwChecker, "loop_1_icc_max")
            Assert.Equal("5", row.SubItems(3).Text)
            Assert.Equal("132", row.SubItems(4).Text)
            f.btnFixAll.PerformClick()
        End Using
        Assert.Equal(132, GetRegisterValue(0, M2.LOOP_1_ICC_MAX))
    End Sub

    ' NVM programmer: when the chip does not acknowledge (none at the device's address 0x08, only a
    ' Manhattan at 0x10), Write NVM reports it instead of Ready.
    <Fact>
    Public Sub ProgrammerReportsAWriteTheChipDoesNotAcknowledge()
        UseDevice("IR3541")
        Try
            Assert.True(DongleTests.OpenDongleWithManhattan())
            Using f As New M2Programmer
                f.Show()
                f.btnWriteNVM.PerformClick()
                Assert.Equal("Check device 3.3V and i2c connections", f.tssMessage.Text)
            End Using
        Finally
            Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
            OpenUsbDevice()
            OnlineMode = False
        End Try
    End Sub

End Class
