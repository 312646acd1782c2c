' The device manager of the main window: the Add Device items, AddDevice and Move Device keep the
' device list and the tree of the board in step, and selecting a node shows its panel.
Public Class DeviceManagerTests

    <Fact>
    Public Sub AddDeviceAppendsTheDeviceWithItsLoopNodes()
        Using f As New MainForm
            f.Show()
            f.AddDevice("IR38060", True)
            f.AddDevice("IR35212R1", True)
            Dim board As TreeNode = f.trvDeviceMgr.Nodes("Board")
            Assert.Equal(2, TotalDevice)
            Assert.Equal("Manhattan", Device(0).Family)
            Assert.Equal("AcadiaR1", Device(1).Family)
            Assert.Equal(2, board.Nodes.Count)
            Assert.Equal("IR38060::i2c x10", board.Nodes(0).Text)
            Assert.Equal("Loop 1::pmb x40", board.Nodes(0).Nodes(0).Text)
            Assert.Equal(2, board.Nodes(1).Nodes.Count)
            Assert.EndsWith("*", f.Text)
            f.Text = f.Text.Replace("*", "") ' so that closing does not ask to save
        End Using
    End Sub

    ' Items of revisions that DeviceClass has no case for add the part the code supports.
    <Fact>
    Public Sub PartItemsWithoutACaseOfTheirOwnAddTheSupportedPart()
        Using f As New MainForm
            f.Show()
            f.tsmIRPS5401.PerformClick()
            f.tsmIR38163R0.PerformClick()
            f.tsmIR38263R3.PerformClick()
            Assert.Equal(3, TotalDevice)
            Assert.Equal("IRPS5401R2", Device(0).PartNumber)
            Assert.Equal("IR38163", Device(1).PartNumber)
            Assert.Equal("IR38263R1", Device(2).PartNumber)
            f.Text = f.Text.Replace("*", "")
        End Using
    End Sub

    ' The board shows a status card per device, a device its register map (without a licence the
    ' restricted one for Manhattan) and a loop the PMBus loop panel.
    <Fact>
    Public Sub SelectingANodeShowsItsPanel()
        Using f As New MainForm
            f.Show()
            f.AddDevice("IR38060", True)
            Dim board As TreeNode = f.trvDeviceMgr.Nodes("Board")
            f.trvDeviceMgr.SelectedNode = board.Nodes(0)
            Assert.IsType(Of ManhattanRegisterMapPolUC)(ShownPanel(f).Controls(0))
            f.trvDeviceMgr.SelectedNode = board.Nodes(0).Nodes(0)
            Assert.Same(f.PMBusLoop, ShownPanel(f).Controls(0))
            f.trvDeviceMgr.SelectedNode = board
            Assert.IsType(Of DeviceStatusUC)(ShownPanel(f).Controls(0))
            f.Text = f.Text.Replace("*", "")
        End Using
    End Sub

    Private Shared Function ShownPanel(f As MainForm) As Panel
        Return f.SplitContainer1.Panel2.Controls.OfType(Of Panel)().Single(Function(p) p.Visible)
    End Function

    ' Moving a device moves its node with it; the first device cannot move up.
    <Fact>
    Public Sub MoveDeviceUpKeepsTheListAndTheTreeInStep()
        Using f As New MainForm
            f.Show()
            f.AddDevice("IR38060", True)
            f.AddDevice("IR35212R1", True)
            Dim board As TreeNode = f.trvDeviceMgr.Nodes("Board")
            f.trvDeviceMgr.SelectedNode = board.Nodes(1)
            f.tsmMoveDeviceUp.PerformClick()
            Assert.Equal("AcadiaR1", Device(0).Family)
            Assert.StartsWith("IR35212::", board.Nodes(0).Text)
            f.trvDeviceMgr.SelectedNode = board.Nodes(0)
            f.tsmMoveDeviceUp.PerformClick()
            Assert.Equal("AcadiaR1", Device(0).Family)
            Assert.Equal("Manhattan", Device(1).Family)
            Assert.StartsWith("IR38060::", board.Nodes(1).Text)
            f.Text = f.Text.Replace("*", "")
        End Using
    End Sub

    ' Cancelling Save Board Design leaves the title with its "*", so New still asks to save.
    <Fact>
    Public Sub CancellingSaveKeepsTheUnsavedMark()
        Using f As New MainForm
            f.Show()
            f.AddDevice("IR38060", True)
            CloseDialogsDuring(f, Sub() f.tsmSaveDesign.PerformClick())
            Assert.EndsWith("*", f.Text)
            f.Text = f.Text.Replace("*", "")
        End Using
    End Sub

    ' An AcadiaR2 part whose custom start file is not loaded (the file dialog cancelled) is not
    ' added: the device would have no loops and no image.
    <Fact>
    Public Sub AnAcadiaR2PartWithoutItsStartFileIsNotAdded()
        Using f As New MainForm
            f.Show()
            CloseDialogsDuring(f, Sub() f.AddDevice("IR35212R2", True))
            Assert.Equal(0, TotalDevice)
            Assert.Equal(0, f.trvDeviceMgr.Nodes("Board").Nodes.Count)
        End Using
    End Sub

    ' Started without a dongle the program is offline, and the mode label says so.
    <Fact>
    Public Sub WithoutADongleTheWindowStartsOffline()
        OnlineMode = True
        Using f As New MainForm
            f.Show()
            Assert.False(OnlineMode)
            Assert.Equal("Offline Mode", f.tssMode.Text)
        End Using
    End Sub

    ' Group Sequencing has a row for each of a Comanche device's two loops.
    <Fact>
    Public Sub GroupSequencingListsTheLoopsOfAComancheDevice()
        Using f As New MainForm
            f.Show()
            f.AddDevice("IR36021", True)
            f.tsbSequencing.PerformClick()
            Using sequencing = Application.OpenForms.OfType(Of SequencingForm)().Single()
                Assert.Equal({"Loop 1", "Loop 2"}, AllControls(sequencing).OfType(Of LoopSeqUC)().Select(Function(row) row.lblLoop.Text))
            End Using
            f.Text = f.Text.Replace("*", "")
        End Using
    End Sub

    ' Auto Populate adds the Evsanor (IR35221) chip the scan finds, with the PMBus addresses of its
    ' two loops, and the device shows its panel.
    <Fact>
    Public Sub TheScanAddsAnEvsanorChip()
        Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", "0x10:Evsanor:0x6C:0x40,0x41")
        Try
            Using f As New MainForm
                f.Show()
                ' selecting it before the board poll has seen the chip warns that i2c is not ready
                CloseDialogsDuring(f, Sub()
                                          f.tsbPopulateDevice.PerformClick()
                                          f.trvDeviceMgr.SelectedNode = f.trvDeviceMgr.Nodes("Board").Nodes(0)
                                      End Sub)
                Assert.Equal("Evsanor", Device(0).Family)
                Assert.Equal("Loop 2::pmb x41", f.trvDeviceMgr.Nodes("Board").Nodes(0).Nodes(1).Text)
                Assert.IsType(Of EvsanorDeviceUC)(ShownPanel(f).Controls(0))
                f.Text = f.Text.Replace("*", "")
            End Using
        Finally
            Environment.SetEnvironmentVariable("SIUSBXP_CHIPS", Nothing)
            OpenUsbDevice()
        End Try
    End Sub

    ' A Manhattan loop's fault shows on its status card; once the fault clears, the card shows none.
    <Fact>
    Public Sub AClearedFaultLeavesTheStatusCard()
        Using f As New MainForm
            f.Show()
            f.AddDevice("IR38060", True)
            f.trvDeviceMgr.SelectedNode = f.trvDeviceMgr.Nodes("Board")
            Dim refresh = Sub() GetType(MainForm).GetMethod("UpdateBoardStatus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, Nothing)
            Dim card = DeviceStatus(0).LoopStatus(0)
            Device(0).i2cOK = 2 : Device(0).LoopNumber(0).PMBusOK = 2
            Device(0).LoopNumber(0).FailCode = &H80
            refresh()
            Assert.Equal("OTP ", card.ToolTip1.GetToolTip(card.lblTitle))
            Device(0).LoopNumber(0).FailCode = 0
            Device(0).LoopNumber(0).StatusWord = 0
            refresh()
            Assert.Equal("", card.ToolTip1.GetToolTip(card.lblTitle))
            f.Text = f.Text.Replace("*", "")
        End Using
    End Sub

    ' Runs job and closes each window it opens besides the main window (a file dialog is so
    ' cancelled, a message box answered); the start-configuration chooser is answered with "load
    ' custom file" instead.
    Private Shared Sub CloseDialogsDuring(f As MainForm, job As Action)
        Using poll As New Timer With {.Interval = 50}
            AddHandler poll.Tick, Sub(s, e)
                                      For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x IsNot f).ToList()
                                          Dim chooser = TryCast(dialog, StandardConfigFileSelect)
                                          If chooser Is Nothing Then dialog.Close() : Continue For
                                          chooser.cboConfigFileSelector.SelectedIndex = 1
                                          chooser.btnOK.PerformClick()
                                      Next
                                  End Sub
            poll.Start()
            job()
        End Using
    End Sub
End Class
