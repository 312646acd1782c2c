Imports System.IO
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Supporting Objects "

    ''' <summary>
    ''' Full path of the last design opened through the dialog or auto-loaded at start-up; it
    ''' presets the next open dialog, becomes ActiveDesign on closing and is cleared by a new
    ''' design.
    ''' </summary>
    Private recentlyLoadedRegMap As String

#End Region

#Region " Supporting Variables "

#End Region

#Region " Object Declarations "

    ''' <summary>
    ''' The open, new-design and closing paths call PerformClick on this item, which runs its Click
    ''' handler before the board is replaced or the form closes.
    ''' </summary>
    Friend WithEvents tsmSaveDesign As System.Windows.Forms.ToolStripMenuItem

#End Region

#Region " Window Event Methods "

#Region " File Menu "
    ''' <summary>
    ''' Serves both the menu item and the toolbar button, so both go through the same
    ''' unsaved-changes prompt before the picker opens.
    ''' </summary>
    Private Sub tsmOpenDesign_Click(sender As Object, e As EventArgs) Handles tsmOpenDesign.Click, tsbOpenDesign.Click
        ' An asterisk in the title marks unsaved changes; only then is the user asked.
        If Me.Text.Contains("*") Then 'Warn user prior to over writing the current design
            Dim reply As DialogResult = MessageBox.Show("Do you want to save the current board design first?", "", MessageBoxButtons.YesNoCancel)
            ' Cancel leaves the current board and its mark untouched.
            If reply = Windows.Forms.DialogResult.Cancel Then Exit Sub
            If reply = Windows.Forms.DialogResult.Yes Then
                Me.tsmSaveDesign.PerformClick()
            Else
            End If
            ' Cleared for both Yes and No, since the board is about to be replaced.
            Me.Text = Me.Text.Replace("*", "") 'Reset
        End If
        LoadSelectedDesign() ' Load User choice
    End Sub
    ''' <summary>
    ''' Shows the picker and hands the chosen path to LoadDesignFile; when the dialog is cancelled
    ''' nothing is loaded and the stored path stays.
    ''' </summary>
    Private Sub LoadSelectedDesign()
        Dim fd As New OpenFileDialog
        Dim iSourceRecID, iDestinationRecID As Integer
        iSourceRecID = 0
        iDestinationRecID = 0
        Dim thisDevice As Type = GetType(DeviceClass)
        Dim thisLoop As Type = GetType(DeviceClass.LoopClass)
        With fd
            .DefaultExt = "pcd"
            .Filter = "PowIRCenter Design Files (*.pcd)|*.pcd|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            ' With CheckFileExists off the dialog accepts a typed name even if no such file
            ' exists, and that path goes to LoadDesignFile unchanged.
            .CheckFileExists = False
            ' Nothing also equals "" here, so the first open skips the preset.
            If Me.recentlyLoadedRegMap <> "" Then
                ' Split the stored full path at the last backslash into folder and file name.
                .InitialDirectory = IO.Path.GetDirectoryName(Me.recentlyLoadedRegMap)
                ' LastIndexOf returns -1 when there is no backslash, so adding 1 gives 0 and the
                ' whole stored string is used; for "D:\x\board.pcd" the name is "board.pcd".
                .FileName = Me.recentlyLoadedRegMap.Substring(Me.recentlyLoadedRegMap.LastIndexOf("\") + 1)
            End If
        End With
        If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Remembered only on OK, so a cancelled picker keeps the previous start point.
            Me.recentlyLoadedRegMap = fd.FileName
            LoadDesignFile(fd.FileName)
            fd.Dispose()
            fd = Nothing
        End If
    End Sub

#End Region

#Region " Form "
    ''' <summary>
    ''' Builds the right-hand panels, the device tree and the status strip, then applies the saved
    ''' options and, if enabled, the last design; the USB timer is started last, once any design is
    ''' in place.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' DPI factors every panel and control multiplies its layout by; 1 at 96 dpi.
        Using g As Graphics = Me.CreateGraphics()
            Xscale = g.DpiX / 96
            Yscale = g.DpiY / 96
        End Using

        ' The three right-hand panels share SplitContainer1.Panel2; only CurrentPanel is shown.
        pnlBoardStatus = New Panel
        pnlDevice = New Panel
        pnlPMBus = New Panel
        ' Each panel fills the area and scrolls its content, and starts hidden so that only the
        ' one shown afterwards is visible.
        For Each pnl As Panel In New Panel() {pnlBoardStatus, pnlDevice, pnlPMBus}
            pnl.Dock = DockStyle.Fill
            pnl.AutoScroll = True
            pnl.Visible = False
            SplitContainer1.Panel2.Controls.Add(pnl)
        Next
        PMBusLoop = New PMBusLoopUC
        ' Offset of 3 pixels scaled by DPI: at 144 dpi 3 * 1.5 = 4.5, which CInt rounds to the
        ' even 4, placing the control at (4, 4).
        PMBusLoop.Location = New Point(CInt(3 * Xscale), CInt(3 * Yscale))
        pnlPMBus.Controls.Add(PMBusLoop)
        ' Shown once with the window so the loop panel's controls load; hidden again in Shown.
        pnlPMBus.Show()
        pnlBoardStatus.Show()
        ' CurrentPanel and ActivePanel are set together; Timer1_Tick tests the ActivePanel string,
        ' not the panel reference.
        CurrentPanel = pnlBoardStatus
        ActivePanel = "Board Status"
        FloatingStatus = New FloatingStatusForm

        ' Must run before the selection below, because it creates the root node whose key "Board"
        ' that lookup uses.
        InitializeDevMgr()
        trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes("Board")

        ' The dongle: without it the program runs on added devices and files only.
        ' Sized to their text, so a wider font does not wrap the part, version or levels away.
        tssHardware.AutoSize = True : tssFirmware.AutoSize = True : tssBusVoltage.AutoSize = True : tssEnable.AutoSize = True
        ' On success the strip shows the dongle's part and revision, the firmware version, bus
        ' voltage and enable level; otherwise OnlineMode is turned off and the mode label turns
        ' yellow, the same look tssMode_Click uses for offline.
        If OpenUsbDevice() Then
            tssUSB.DisplayStyle = ToolStripItemDisplayStyle.Text
            tssUSB.Text = "USB"
            tssHardware.Text = "HW: " & DonglePN & DongleRev
            tssFirmware.Text = "FW : ver " & CurrentMajorVersion & "." & CurrentMinorVersion
            tssBusVoltage.Text = BusVoltage
            tssEnable.Text = EnableLevel
        Else
            tssUSB.ToolTipText = "USB dongle not connected"
            tssHardware.Text = "HW: none"
            tssFirmware.Text = "FW : none"
            OnlineMode = False
            tssMode.Text = "Offline Mode"
            tssMode.BackColor = Color.Yellow
        End If

        ' Licence: ValidLicense keeps the value the code gives it; no key is made or checked here.
        If Not File.Exists(LicenseKey.LicenseFullPath) Then tssLicenseDay.ToolTipText = "No license file, see Help > Activate License"

        ' Options are read before the menu check marks below are copied from them, so each mark
        ' shows the saved value; with no options file the defaults stay.
        LoadOptions()
        tsmAutomaticallyWriteConfigFileAfterLoading.Checked = AutoWrite
        tsmLoadPreviousDesignWhenGUIStarts.Checked = AutoLoadFormerDesign
        tsmShowRegisterMapFirst.Checked = ShowRegisterMapFirst
        tsmEnableTelemetryUpdate.Checked = EnableTelemetryUpdate
        ' Board status polling follows the telemetry option from the start.
        CheckBoardStatus = EnableTelemetryUpdate
        tsmShowFloatingStatus.Checked = ShowFloatingStatus
        tsmForceI2cPMBusOk.Checked = ForceI2cPMBusOk
        tsmGenerateAutoPopulateBusTransactionFile.Checked = generateBusTransactionFileDuringAutoPopulate

        ' The title starts without an asterisk, so the program begins with no unsaved changes;
        ' tsbNewDesign sets the same text.
        If BetaVersion Then Me.Text = "#### Beta Still in Development #### IXLAVO GardeTo Build " & My.Application.Info.Version.Build Else Me.Text = "IXLAVO GardeTo Build " & My.Application.Info.Version.Build
        tssMessage.Text = "Ready"

        ' Both the option and an existing file are needed; recentlyLoadedRegMap is set first so
        ' the next open dialog starts in that design's folder and closing writes the same path
        ' back to ActiveDesign.
        If AutoLoadFormerDesign AndAlso File.Exists(ActiveDesign) Then
            recentlyLoadedRegMap = ActiveDesign
            LoadDesignFile(ActiveDesign)
        End If
        ' The periodic USB work starts only when the dongle is available.
        If UsbOk Then StartUsbTimer()
    End Sub

    Private Sub MainForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' Load showed pnlPMBus once; it stays visible only when CurrentPanel already points at it.
        If CurrentPanel IsNot pnlPMBus Then pnlPMBus.Hide()
        ' Without a valid licence the notice tells the days left (tssLicenseDay) and fades in.
        If Not ValidLicense Then AsdfToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub MainForm_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed
        ' The floating window and the timers go with the main window.
        Timer1.Stop()
        tmrLicenseWarning.Stop()
        StopUsbTimer()
        If FloatingStatus IsNot Nothing Then FloatingStatus.Dispose()
    End Sub

    ''' <summary>
    ''' Same three-way prompt as opening a design; Cancel sets e.Cancel so the form stays open and
    ''' none of the shutdown steps below run.
    ''' </summary>
    Private Sub MainForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If Me.Text.Contains("*") Then
            Dim reply As DialogResult = MessageBox.Show("Do you want to save the current board design first?", "", MessageBoxButtons.YesNoCancel)
            If reply = Windows.Forms.DialogResult.Cancel Then e.Cancel = True : Exit Sub
            If reply = Windows.Forms.DialogResult.Yes Then Me.tsmSaveDesign.PerformClick()
        End If
        Timer1.Stop()
        tmrLicenseWarning.Stop()
        ' Only a design opened or auto-loaded in this session replaces ActiveDesign; after New
        ' Design the field is empty, so the earlier ActiveDesign is kept and saved.
        If Not String.IsNullOrEmpty(recentlyLoadedRegMap) Then ActiveDesign = recentlyLoadedRegMap
        ' Saved after ActiveDesign is updated, so the next start can auto-load the design used
        ' last.
        SaveOptions()
        StopUsbTimer()
    End Sub

    ''' <summary>
    ''' Refreshes the board status cards twice a second while the board node is shown; the cards
    ''' are rebuilt first when the device list changed.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' Exits unless the board status view is showing, at least one device exists and a node is
        ' selected; with Or all three tests run, but none reads a property of the selected node.
        If ActivePanel <> "Board Status" Or TotalDevice = 0 Or trvDeviceMgr.SelectedNode Is Nothing Then Exit Sub
        ' When the device list changed and the root is selected, AfterSelect is called directly
        ' with the current node, since re-selecting the same node raises no event.
        If DeviceChange And trvDeviceMgr.SelectedNode.Level = 0 Then trvDeviceMgr_AfterSelect(trvDeviceMgr, New TreeViewEventArgs(trvDeviceMgr.SelectedNode))
        UpdateBoardStatus()
    End Sub

    Private Sub tmrLicenseWarning_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrLicenseWarning.Tick
        ' Fades the licence notice in by a tenth per tick and stops once it is opaque.
        If frmLicenseWarning Is Nothing OrElse frmLicenseWarning.IsDisposed OrElse frmLicenseWarning.Opacity >= 1 Then
            tmrLicenseWarning.Stop()
        Else
            frmLicenseWarning.Opacity += 0.1
        End If
    End Sub
#End Region

#Region " Device Manager "
    ''' <summary>
    ''' Adds a device of the clicked part. The item name gives the part number; revisions without a
    ''' DeviceClass case take the newest revision the code supports.
    ''' </summary>
    Private Sub tsmAddPart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmIR35207.Click, tsmIR35209.Click, tsmIR35210.Click, tsmIR35212.Click, tsmIR35215.Click, tsmIR35207R1.Click, _
            tsmIR35209R1.Click, tsmIR35210R1.Click, tsmIR35212R1.Click, tsmIR35215R1.Click, tsmIR35209R2.Click, tsmIR35210R2.Click, _
            tsmIR35212R2.Click, tsmIR35207R3.Click, tsmIR35215R3.Click, tsmIR35209R4_Hide.Click, tsmIR35210R4_Hide.Click, tsmIR35212R4_Hide.Click, _
            tsmIR35207R5_Hide.Click, tsmIR35215R5_Hide.Click, tsmIR35207R5.Click, tsmIR35209R4.Click, tsmIR35210R4.Click, tsmIR35212R4.Click, _
            tsmIR35215R5.Click, tsmXDPE11280AR0_deprecated.Click, tsmXDPE11280AR0.Click, tsmIR3580.Click, tsmIR3581.Click, tsmIR3584.Click, _
            tsmASP1257.Click, tsmIR3591.Click, tsmIR36021.Click, tsmIR3563B.Click, tsmIR3564B.Click, tsmIR3565B.Click, _
            tsmIR3566B.Click, tsmIR3567B.Click, tsmIR3570B.Click, tsmIR3585B.Click, tsmIR35211.Click, tsmIR35218.Click, _
            tsmIR3570A.Click, tsmIR3588.Click, tsmIR3596.Click, tsmIR3590.Click, tsmIR3595.Click, tsmIR3590B.Click, _
            tsmIR3595B.Click, tsmIR3541.Click, tsmCHL8225G.Click, tsmCHL8228G.Click, tsmIR3536.Click, tsmIR38060.Click, _
            tsmIR38062.Click, tsmIR38063.Click, tsmIR38064.Click, tsmIR38165R0.Click, tsmIR38365R0.Click, tsmIR38163R0.Click, _
            tsmIR38363R0.Click, tsmIR38265R0.Click, tsmIR38263R0.Click, tsmIR38165R1.Click, tsmIR38365R1.Click, tsmIR38163R1.Click, _
            tsmIR38363R1.Click, tsmIR38265R1.Click, tsmIR38263R1.Click, tsmIR38165R2.Click, tsmIR38365R2.Click, tsmIR38163R2.Click, _
            tsmIR38363R2.Click, tsmIR38265R2.Click, tsmIR38263R2.Click, tsmIR38165R3Old.Click, tsmIR38365R3Old.Click, tsmIR38163R3Old.Click, _
            tsmIR38363R3Old.Click, tsmIR38265R3Old.Click, tsmIR38263R3Old.Click, tsmIR38164R4Old.Click, tsmIR38165R3.Click, tsmIR38365R3.Click, _
            tsmIR38163R3.Click, tsmIR38164R4.Click, tsmIR38363R3.Click, tsmIR38265R3.Click, tsmIR38263R3.Click, tsmIRPS5401R0.Click, _
            tsmIRPS5401.Click, tsmIR35201.Click, tsmIR35203.Click, tsmIR35204.Click, tsmIR35217.Click, tsmASP1405I.Click, _
            tsmTERMINATORFPGA.Click
        ' Strips the "tsm" prefix and the menu-only suffixes: "tsmIR35207R5_Hide" becomes
        ' "IR35207R5", "tsmIR38165R3Old" becomes "IR38165R3" and "tsmXDPE11280AR0_deprecated"
        ' becomes "XDPE11280AR0".
        Dim pn As String = CType(sender, ToolStripMenuItem).Name.Substring(3).Replace("_Hide", "").Replace("_deprecated", "").Replace("R3Old", "R3").Replace("R4Old", "R4")
        ' IRPS5401 is swapped both ways: the R0 item adds plain "IRPS5401", while the plain item
        ' adds "IRPS5401R2".
        If pn = "IRPS5401R0" Then
            pn = "IRPS5401"
        ElseIf pn = "IRPS5401" Then
            pn = "IRPS5401R2"
        ElseIf pn.StartsWith("IR352") And (pn.EndsWith("R3") Or pn.EndsWith("R4") Or pn.EndsWith("R5")) Then
            pn = pn.Substring(0, 7) & "R2"
        ElseIf pn.StartsWith("IR38164") Then
            pn = "IR38164"
        ElseIf pn.StartsWith("IR381") Or pn.StartsWith("IR382") Or pn.StartsWith("IR383") Then
            If pn.EndsWith("R0") Then pn = pn.Substring(0, 7)
            If pn.EndsWith("R2") Or pn.EndsWith("R3") Then pn = pn.Substring(0, 7) & "R1"
        End If
        ' True marks a manual addition, so AddDevice puts the unsaved-changes asterisk in the
        ' title.
        AddDevice(pn, True)
    End Sub

    ''' <summary>
    ''' A loop node stands for its device, and the root cannot be deleted.
    ''' </summary>
    Private Sub tsmDeleteDevice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmDeleteDevice.Click
        Dim node As TreeNode = trvDeviceMgr.SelectedNode
        If node Is Nothing OrElse node.Level = 0 Then Exit Sub
        If node.Level = 2 Then node = node.Parent
        If MsgBox("Delete " & node.Text & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub
        ' The node's position under the root is the device's index, because Device, DeviceStatus
        ' and the root's child nodes are kept in the same order by AddDevice and MoveDevice.
        Dim index As Integer = node.Index
        ' The USB timer is paused while the device is disposed and the lists shrink, and restarted
        ' only after all three agree again.
        StopUsbTimer()
        Device(index).Dispose()
        Device.RemoveAt(index)
        DeviceStatus.RemoveAt(index)
        TotalDevice -= 1
        ' Both selections return to 0 because the removed index, or the last one, may no longer
        ' exist.
        SelectedDeviceIndex = 0 : SelectedLoopIndex = 0
        node.Remove()
        DeviceChange = True
        MarkDesignChanged()
        ' Returns the view to the board; with the last device gone ShowBoardNode also empties the
        ' status panel.
        ShowBoardNode()
        StartUsbTimer()
    End Sub

    Private Sub tsmMoveDeviceUp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmMoveDeviceUp.Click
        Dim node As TreeNode = trvDeviceMgr.SelectedNode
        If node Is Nothing OrElse node.Level = 0 Then Exit Sub
        If node.Level = 2 Then node = node.Parent
        ' A loop node moves its parent device; moving the first device up gives index -1, which
        ' MoveDevice rejects.
        MoveDevice(node.Index, node.Index - 1)
    End Sub

    Private Sub tsmMoveDeviceDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmMoveDeviceDown.Click
        Dim node As TreeNode = trvDeviceMgr.SelectedNode
        If node Is Nothing OrElse node.Level = 0 Then Exit Sub
        If node.Level = 2 Then node = node.Parent
        ' Moving the last device down gives index TotalDevice, which MoveDevice rejects.
        MoveDevice(node.Index, node.Index + 1)
    End Sub

    ''' <summary>
    ''' Renames the board, a device (text and I2C address) or a loop (text and PMBus address).
    ''' Addresses are typed as 7-bit hex values.
    ''' </summary>
    Private Sub tsmEditTextAddress_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmEditTextAddress.Click
        Dim node As TreeNode = trvDeviceMgr.SelectedNode
        Dim newText, newAddress As String
        Dim address As Integer
        If node Is Nothing Then Exit Sub
        Select Case node.Level
            Case 0
                ' For the root only the node text changes; no device data is touched.
                newText = InputBox("Board name:", "Edit Text", node.Text)
                ' InputBox returns an empty string on Cancel, so cancelling a text prompt leaves
                ' everything unchanged.
                If newText = "" Then Exit Sub
                node.Text = newText
            Case 1
                newText = InputBox("Device text:", "Edit Text/Address", Device(node.Index).DeviceText)
                If newText = "" Then Exit Sub
                newAddress = InputBox("i2c address (hex):", "Edit Text/Address", Hex(Device(node.Index).i2cAddress))
                ' HexNumber parsing takes bare hex digits without a "0x" prefix: "5A" gives 90 and
                ' is kept, "80" gives 128 and is refused, as is the empty entry from Cancel.
                If Not Integer.TryParse(newAddress, Globalization.NumberStyles.HexNumber, Nothing, address) OrElse address > &H7F Then
                    MsgBox("Invalid i2c address: " & newAddress, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                ' Text and address are written only after both prompts succeed, so a refused
                ' address leaves the device as it was.
                Device(node.Index).DeviceText = newText
                Device(node.Index).i2cAddress = CByte(address)
                ' The card title shows the address as two hex digits, for example " 0x08" for 8.
                DeviceStatus(node.Index).lblTitle.Text = newText & " 0x" & Hex(address).PadLeft(2, "0"c)
                SetDeviceNodeText(node.Index)
            Case 2
                With Device(node.Parent.Index).LoopNumber(node.Index)
                    newText = InputBox("Loop text:", "Edit Text/Address", .LoopText)
                    If newText = "" Then Exit Sub
                    ' Katahdin and families starting with "Meldara" are asked for loop text only;
                    ' their loops keep their PMBus address.
                    If Device(node.Parent.Index).Family <> "Katahdin" And Not Device(node.Parent.Index).Family.StartsWith("Meldara") Then
                        newAddress = InputBox("PMBus address (hex):", "Edit Text/Address", Hex(.PMBusAddress))
                        If Not Integer.TryParse(newAddress, Globalization.NumberStyles.HexNumber, Nothing, address) OrElse address > &H7F Then
                            MsgBox("Invalid PMBus address: " & newAddress, MsgBoxStyle.Exclamation)
                            Exit Sub
                        End If
                        .PMBusAddress = CByte(address)
                    End If
                    .LoopText = newText
                End With
                DeviceStatus(node.Parent.Index).LoopStatus(node.Index).Title = newText
                SetDeviceNodeText(node.Parent.Index)
        End Select
        ' Every accepted edit, a board rename included, flags the device list as changed and marks
        ' the design unsaved.
        DeviceChange = True
        MarkDesignChanged()
    End Sub

    ''' <summary>
    ''' The first six items are fixed; on the board node the board tools follow, each routed through
    ''' LaunchBoardTool. Closing removes them again.
    ''' </summary>
    Private Sub cmsDevice_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmsDevice.Opening
        Dim node As TreeNode = trvDeviceMgr.SelectedNode
        ' Each name's array index is stored in its item's Tag and later passed to LaunchBoardTool.
        Dim tools() As String = {"Linear Format Calculator", "Group Sequencing", "Group Vout Commands", "Clear Faults", "Multi Device Programmer", "i2c Scan Address", "Inductor and Capacitor Ripple"}
        ' Delete and move are offered only for device and loop nodes; editing is offered for any
        ' node, the root included.
        tsmDeleteDevice.Enabled = node IsNot Nothing AndAlso node.Level > 0
        tsmMoveDeviceUp.Enabled = tsmDeleteDevice.Enabled
        tsmMoveDeviceDown.Enabled = tsmDeleteDevice.Enabled
        tsmEditTextAddress.Enabled = node IsNot Nothing
        ' The board tools are appended only when the root is selected.
        If node IsNot Nothing AndAlso node.Level = 0 Then
            cmsDevice.Items.Add(New ToolStripSeparator)
            For i = 0 To tools.Length - 1
                Dim item As New ToolStripMenuItem(tools(i))
                item.Tag = i
                ' The handler reads the index from the clicked item's Tag rather than from i, so
                ' each item launches its own tool.
                AddHandler item.Click, Sub(s As Object, a As EventArgs) LaunchBoardTool(CInt(CType(s, ToolStripItem).Tag))
                cmsDevice.Items.Add(item)
            Next
        End If
    End Sub

    Private Sub trvDeviceMgr_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles trvDeviceMgr.MouseDown
        ' A right click selects the node under the pointer, so the context menu acts on it.
        If e.Button = MouseButtons.Right Then
            ' GetNodeAt returns Nothing over empty space, and then the previous selection is kept.
            Dim node As TreeNode = trvDeviceMgr.GetNodeAt(e.X, e.Y)
            If node IsNot Nothing Then trvDeviceMgr.SelectedNode = node
        End If
    End Sub

    Private Sub trvDeviceMgr_DrawNode(ByVal sender As Object, ByVal e As DrawTreeNodeEventArgs) Handles trvDeviceMgr.DrawNode
        ' The node text in its own colour (a gray loop node is not usable), highlighted when selected.
        Dim selected As Boolean = (e.State And TreeNodeStates.Selected) <> 0
        ' A selected node always uses the highlight text colour; otherwise a node with no colour
        ' of its own (IsEmpty) takes the tree's colour.
        Dim fore As Color = If(selected, SystemColors.HighlightText, If(e.Node.ForeColor.IsEmpty, trvDeviceMgr.ForeColor, e.Node.ForeColor))
        Using back As New SolidBrush(If(selected, SystemColors.Highlight, trvDeviceMgr.BackColor))
            ' The whole node rectangle is filled first, so the highlight or background covers any
            ' earlier drawing before the text goes on top.
            e.Graphics.FillRectangle(back, e.Bounds)
        End Using
        ' NoPrefix keeps an ampersand in a device text from being drawn as a mnemonic underline.
        TextRenderer.DrawText(e.Graphics, e.Node.Text, If(e.Node.NodeFont, trvDeviceMgr.Font), e.Bounds, fore, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
    End Sub

    Private Sub trvDeviceMgr_ItemDrag(ByVal sender As Object, ByVal e As ItemDragEventArgs) Handles trvDeviceMgr.ItemDrag
        ' Only device nodes are dragged; dropping one on another device moves it to that place.
        If CType(e.Item, TreeNode).Level = 1 Then trvDeviceMgr.DoDragDrop(e.Item, DragDropEffects.Move)
    End Sub

    ''' <summary>
    ''' Serves both DragEnter and DragOver, so the Move cursor shows only while a tree node is being
    ''' carried.
    ''' </summary>
    Private Sub trvDeviceMgr_DragEnter(ByVal sender As Object, ByVal e As DragEventArgs) Handles trvDeviceMgr.DragEnter, trvDeviceMgr.DragOver
        If e.Data.GetDataPresent(GetType(TreeNode)) Then e.Effect = DragDropEffects.Move Else e.Effect = DragDropEffects.None
    End Sub

    Private Sub trvDeviceMgr_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles trvDeviceMgr.DragDrop
        Dim source As TreeNode = CType(e.Data.GetData(GetType(TreeNode)), TreeNode)
        ' The drop point arrives in screen coordinates, so it is converted to tree coordinates
        ' before looking up the node under it.
        Dim target As TreeNode = trvDeviceMgr.GetNodeAt(trvDeviceMgr.PointToClient(New Point(e.X, e.Y)))
        If source Is Nothing Or target Is Nothing Then Exit Sub
        If target.Level = 2 Then target = target.Parent
        ' Dropping on the root sends the device to the end of the list; dropping it on itself
        ' changes nothing, since MoveDevice ignores equal indexes.
        If target.Level = 0 Then MoveDevice(source.Index, TotalDevice - 1) Else MoveDevice(source.Index, target.Index)
    End Sub

    ''' <summary>
    ''' Scans the i2c bus and builds the board from the devices found: part number from the product
    ''' ID, addresses from the scan, then the registers are read.
    ''' </summary>
    Private Sub tsbPopulateDevice_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbPopulateDevice.Click
        ' Supported devices from the scan, in address order 0 to 127.
        Dim found As New List(Of ScanDevices)
        ' Lines for the optional bus transaction file; the file is written even when no supported
        ' device was found.
        Dim log As New List(Of String)
        If Not UsbOk Then
            MsgBox("Please connect the USB dongle first.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' The USB timer stays paused for the whole scan and read, and is restarted on each exit
        ' after the dongle check.
        StopUsbTimer()
        tssMessage.Text = "Scanning i2c bus..."
        ' A nonzero return means the scan failed; the current board is kept.
        If I2cScanAddress(SkipReservedAddresses) <> 0 Then
            MsgBox("i2c scan failed. Check USB cable connections.", MsgBoxStyle.Exclamation)
            tssMessage.Text = "Ready"
            StartUsbTimer()
            Exit Sub
        End If
        log.Add("// i2c scan, command 0x0B, skip reserved addresses: " & SkipReservedAddresses)
        For addr = 0 To 127
            ' As this loop reads it, ScanBuffer holds a nonzero entry at addr for each address
            ' that answered, the product byte at 0x80 + addr, the silicon version at 0x100 + addr
            ' and two PMBus addresses at 0x180 + addr and 0x200 + addr; for address 0x20 the
            ' product byte is at 0xA0.
            If ScanBuffer(addr) <> 0 Then
                log.Add("i2c 0x" & Hex(addr).PadLeft(2, "0"c) & ": product 0x" & Hex(ScanBuffer(&H80 + addr)).PadLeft(2, "0"c) & " " & IDtoPN(ScanBuffer(&H80 + addr)) & _
                        ", silicon " & ScanBuffer(&H100 + addr) & ", pmbus 0x" & Hex(ScanBuffer(&H180 + addr)).PadLeft(2, "0"c) & " 0x" & Hex(ScanBuffer(&H200 + addr)).PadLeft(2, "0"c))
                ' Every responder is logged, but only addresses that pass ValidPartNumber become
                ' devices.
                If ValidPartNumber(addr) Then
                    Dim scanned As New ScanDevices
                    scanned.PartNumber = IDtoPN(ScanBuffer(&H80 + addr))
                    scanned.i2cAddress = CByte(addr)
                    scanned.siliconVersion = ScanBuffer(&H100 + addr)
                    scanned.pmbAddress1 = ScanBuffer(&H180 + addr)
                    scanned.pmbAddress2 = ScanBuffer(&H200 + addr)
                    ' The R2 silicon of IRPS5401 is its own family.
                    If scanned.PartNumber = "IRPS5401" And scanned.siliconVersion >= 2 Then scanned.PartNumber = "IRPS5401R2"
                    found.Add(scanned)
                End If
            End If
        Next
        ' With no supported device found, the current board is left unchanged.
        If found.Count = 0 Then
            MsgBox("No supported device was found on the i2c bus.", MsgBoxStyle.Information)
        Else
            ' Otherwise the board is replaced: tree and lists are emptied, the loop panel's timer
            ' stopped and the status cards cleared before the new devices are added.
            InitializeDevMgr()
            CurrentPanel.Hide()
            PMBusLoop.DisableTimer()
            pnlBoardStatus.Controls.Clear()
            For Each scanned In found
                ' False means no asterisk per device; MarkDesignChanged is called once after all
                ' devices are read.
                AddDevice(scanned.PartNumber, False)
                ' AddDevice can refuse a part (list full, unknown part, no start image), so the
                ' last device is taken as this scan's only when its part number matches.
                If TotalDevice = 0 OrElse Device(TotalDevice - 1).PartNumber <> scanned.PartNumber Then Continue For
                With Device(TotalDevice - 1)
                    .i2cAddress = scanned.i2cAddress
                    ' A scanned PMBus address of 0 keeps the loop's default; the loop count guards
                    ' parts with fewer loops.
                    If scanned.pmbAddress1 <> 0 And .NumberOfLoops > 0 Then .LoopNumber(0).PMBusAddress = scanned.pmbAddress1
                    If scanned.pmbAddress2 <> 0 And .NumberOfLoops > 1 Then .LoopNumber(1).PMBusAddress = scanned.pmbAddress2
                End With
                ' Relabels the node, since the addresses were set after AddDevice drew it.
                SetDeviceNodeText(TotalDevice - 1)
                tssMessage.Text = "Reading " & scanned.PartNumber & "..."
                ' Each read's status is only logged, not acted on.
                log.Add("read registers " & scanned.PartNumber & " at 0x" & Hex(scanned.i2cAddress).PadLeft(2, "0"c) & ": status " & ReadDeviceRegisters(TotalDevice - 1))
            Next
            ReadingAllPMBusDevices()
            MarkDesignChanged()
            trvDeviceMgr.Nodes("Board").ExpandAll()
            ShowBoardNode()
        End If
        If generateBusTransactionFileDuringAutoPopulate Then
            File.WriteAllLines(Path.Combine(Application.StartupPath, "AutoPopulateBusTransactions.txt"), log.ToArray())
        End If
        tssMessage.Text = "Ready"
        StartUsbTimer()
    End Sub
#End Region

#Region " Toolbar and Menus "
    ''' <summary>
    ''' Reads every device in list order and then ReadingAllPMBusDevices; status values are
    ''' discarded and the design is not marked changed.
    ''' </summary>
    Private Sub tsbReadBoard_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbReadBoard.Click
        If TotalDevice = 0 Then MsgBox("Please add a device first.") : Exit Sub
        If Not UsbOk Then MsgBox("Please connect the USB dongle first.", MsgBoxStyle.Exclamation) : Exit Sub
        StopUsbTimer()
        For index = 0 To TotalDevice - 1
            tssMessage.Text = "Reading " & Device(index).DeviceText & "..."
            ReadDeviceRegisters(index)
        Next
        ReadingAllPMBusDevices()
        tssMessage.Text = "Ready"
        StartUsbTimer()
    End Sub

    ''' <summary>
    ''' Toggles between the collapsed tree, with the root still open, and the fully expanded one;
    ''' the tooltip names the next action.
    ''' </summary>
    Private Sub tsbExpand_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbExpand.Click
        If TreeViewExpand Then
            trvDeviceMgr.CollapseAll()
            trvDeviceMgr.Nodes("Board").Expand()
            tsbExpand.ToolTipText = "Expand tree view"
        Else
            trvDeviceMgr.ExpandAll()
            tsbExpand.ToolTipText = "Collapse tree view"
        End If
        TreeViewExpand = Not TreeViewExpand
    End Sub

    ''' <summary>
    ''' After the same prompt as opening, the board is emptied and both map names cleared, so the
    ''' next close keeps the earlier ActiveDesign.
    ''' </summary>
    Private Sub tsbNewDesign_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbNewDesign.Click
        If Me.Text.Contains("*") Then
            Dim reply As DialogResult = MessageBox.Show("Do you want to save the current board design first?", "", MessageBoxButtons.YesNoCancel)
            If reply = Windows.Forms.DialogResult.Cancel Then Exit Sub
            If reply = Windows.Forms.DialogResult.Yes Then Me.tsmSaveDesign.PerformClick()
        End If
        StopUsbTimer()
        InitializeDevMgr()
        CurrentRegMap = ""
        recentlyLoadedRegMap = ""
        ShowBoardNode()
        ' The title is reset without an asterisk, as at start-up.
        If BetaVersion Then Me.Text = "#### Beta Still in Development #### IXLAVO GardeTo Build " & My.Application.Info.Version.Build Else Me.Text = "IXLAVO GardeTo Build " & My.Application.Info.Version.Build
        StartUsbTimer()
    End Sub

    Private Sub tsbClearFault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbClearFault.Click
        clearFaults()
    End Sub

    Private Sub btnProgrammer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnProgrammer.Click
        LaunchMultiDeviceProgrammer()
    End Sub

    Private Sub tsbI2CBus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbI2CBus.Click
        LaunchI2CBus()
    End Sub

    Private Sub tsbLCRipple_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbLCRipple.Click
        LaunchInductorCin()
    End Sub

    Private Sub tsbLinearFormat_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbLinearFormat.Click
        LaunchLinearFormat()
    End Sub

    Private Sub tsbSequencing_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbSequencing.Click
        LaunchSequencing()
    End Sub

    Private Sub tsbVout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbVout.Click
        LaunchVout()
    End Sub

    Private Sub tsbConfigFileConverter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbConfigFileConverter.Click
        Dim converter As New ConfigFileConverter
        converter.Show()
    End Sub

    ''' <summary>
    ''' IC designer sign-in. The program holds no credential store, so every login is refused and
    ''' Board.UserLevel stays as it is.
    ''' </summary>
    Private Sub tsbIRLogo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbIRLogo.Click
        Dim userName As String = InputBox("User name:", "IC Designer Login")
        If userName = "" Then Exit Sub
        InputBox("Password:", "IC Designer Login")
        MsgBox("Login failed: user name or password not recognised.", MsgBoxStyle.Exclamation, "IC Designer Login")
    End Sub

    Private Sub tsmAutomaticallyWriteConfigFileAfterLoading_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmAutomaticallyWriteConfigFileAfterLoading.Click
        ' The option follows the menu check mark and reaches OptionsFile when the form closes.
        AutoWrite = tsmAutomaticallyWriteConfigFileAfterLoading.Checked
    End Sub

    Private Sub tsmLoadPreviousDesignWhenGUIStarts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmLoadPreviousDesignWhenGUIStarts.Click
        AutoLoadFormerDesign = tsmLoadPreviousDesignWhenGUIStarts.Checked
    End Sub

    Private Sub tsmShowRegisterMapFirst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmShowRegisterMapFirst.Click
        ShowRegisterMapFirst = tsmShowRegisterMapFirst.Checked
    End Sub

    ''' <summary>
    ''' Writes the register image of the selected device as rows of 16 values, separated by
    ''' CsvSeparator.
    ''' </summary>
    Private Sub tsmSaveRegisterMapInCsv_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSaveRegisterMapInCsv.Click
        If TotalDevice = 0 Then MsgBox("Please add a device first.") : Exit Sub
        Dim sfd As New SaveFileDialog
        sfd.DefaultExt = "csv"
        sfd.Filter = "CSV Files (*.csv)|*.csv|All files (*.*)|*.*"
        ' The selected device's text is proposed as the file name.
        sfd.FileName = Device(SelectedDeviceIndex).DeviceText & ".csv"
        If sfd.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        Using sw As New StreamWriter(sfd.FileName)
            Dim line As String = "Address"
            ' Header row: "Address", then the column numbers 0 to F.
            For col = 0 To 15
                line &= CsvSeparator & Hex(col)
            Next
            sw.WriteLine(line)
            ' Length \ 16 rows are written; 256 values give 16 rows, and values after the last
            ' full row of 16 are not written.
            For row = 0 To Device(SelectedDeviceIndex).Buffer().Length \ 16 - 1
                ' Row start address as four hex digits, so row 1 gives "0010".
                line = Hex(row * 16).PadLeft(4, "0"c)
                For col = 0 To 15
                    ' Values are written in their default text form, so numbers appear in decimal
                    ' rather than hex.
                    line &= CsvSeparator & Device(SelectedDeviceIndex).Buffer(row * 16 + col)
                Next
                sw.WriteLine(line)
            Next
        End Using
    End Sub

    Private Sub tsmBaxterDebug_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmBaxterDebug.Click
        Dim svidRegMap As New SvidRegMapControls
        svidRegMap.Show()
    End Sub

    Private Sub tsmSvpPMBus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSvpPMBus.Click
        Dim svp As New SvpPMBus
        svp.Show()
    End Sub

    Private Sub tsmSvpProtection_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmSvpProtection.Click
        Dim svp As New SvpProtection
        svp.Show()
    End Sub

    Private Sub tsmBravelixDDRShutdown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmBravelixDDRShutdown.Click
        Dim ddrShutdown As New BravelixDDRShutdown
        ddrShutdown.Show()
    End Sub

    Private Sub tssMode_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tssMode.Click
        ' Switches OnlineMode without checking the dongle; yellow marks offline, as at start-up.
        OnlineMode = Not OnlineMode
        If OnlineMode Then
            tssMode.Text = "Online Mode"
            tssMode.BackColor = Color.White
        Else
            tssMode.Text = "Offline Mode"
            tssMode.BackColor = Color.Yellow
        End If
    End Sub
#End Region
#End Region

#Region " Private Helper Functions "

    ''' <summary>
    ''' Empties the device list and the tree, leaving only the root node "Board".
    ''' </summary>
    Private Sub InitializeDevMgr()
        Device.Clear()
        DeviceStatus.Clear()
        TotalDevice = 0
        SelectedDeviceIndex = 0 : SelectedLoopIndex = 0
        trvDeviceMgr.Nodes.Clear()
        ' "Board" is both key and text; every Nodes("Board") lookup in this file depends on that
        ' key.
        trvDeviceMgr.Nodes.Add("Board", "Board")
        ' Flags the change so Timer1_Tick rebuilds the board view once devices exist again.
        DeviceChange = True
    End Sub

    ''' <summary>
    ''' Appends a device of the given part number to Device, with its status card and its device and
    ''' loop nodes. ManualAddition is handed to DeviceClass and marks the design as changed.
    ''' </summary>
    Friend Sub AddDevice(ByVal partNumber As String, ByVal ManualAddition As Boolean)
        ' Refuses once MAXDEVICE + 1 devices exist, the number shown in the message.
        If TotalDevice > MAXDEVICE Then
            MsgBox("No more than " & (MAXDEVICE + 1) & " devices can be added.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim newDevice As New DeviceClass(partNumber, ManualAddition)
        ' A part number DeviceClass does not know leaves Family empty; such a device is not added.
        If newDevice.Family = "" Then
            MsgBox("Part number " & partNumber & " is not supported.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Nor is one left without loops and image because its start configuration was not loaded.
        If newDevice.Buffer Is Nothing Then Exit Sub
        ' Device, DeviceStatus and the node are added together so their indexes stay equal; the
        ' status card receives its index at creation.
        Device.Add(newDevice)
        TotalDevice += 1
        DeviceStatus.Add(New DeviceStatusUC(TotalDevice - 1))
        ' The node is first labelled with the part number, then relabelled by SetDeviceNodeText.
        Dim deviceNode As TreeNode = trvDeviceMgr.Nodes("Board").Nodes.Add(partNumber)
        For k = 0 To newDevice.NumberOfLoops - 1
            ' Loop nodes are numbered from 1, while LoopNumber is indexed from 0.
            deviceNode.Nodes.Add("Loop " & (k + 1))
        Next
        SetDeviceNodeText(TotalDevice - 1)
        trvDeviceMgr.Nodes("Board").Expand()
        DeviceChange = True
        If ManualAddition Then MarkDesignChanged()
    End Sub

    ''' <summary>
    ''' Labels a device node "Text::i2c xAA" and its loop nodes "Text::pmb xAA"; loops without a
    ''' PMBus address (Katahdin, Meldara) show their text only.
    ''' </summary>
    Private Sub SetDeviceNodeText(ByVal index As Integer)
        With trvDeviceMgr.Nodes("Board").Nodes(index)
            ' For example DeviceText "U1" at address 8 gives "U1::i2c x08".
            .Text = Device(index).DeviceText & "::i2c x" & Hex(Device(index).i2cAddress).PadLeft(2, "0"c)
            ' Math.Min keeps k inside both the loop list and the node's children should their
            ' counts differ.
            For k = 0 To Math.Min(Device(index).NumberOfLoops, .Nodes.Count) - 1
                If Device(index).Family = "Katahdin" Or Device(index).Family = "Meldara" Or Device(index).Family = "MeldaraB" Then
                    .Nodes(k).Text = Device(index).LoopNumber(k).LoopText
                Else
                    .Nodes(k).Text = Device(index).LoopNumber(k).LoopText & "::pmb x" & Hex(Device(index).LoopNumber(k).PMBusAddress).PadLeft(2, "0"c)
                End If
            Next
        End With
    End Sub

    ''' <summary>
    ''' Moves a device, its status card and its node to another place in the list.
    ''' </summary>
    Private Sub MoveDevice(ByVal fromIndex As Integer, ByVal toIndex As Integer)
        ' Rejects targets outside 0 to TotalDevice - 1 and moves to the same place.
        If toIndex < 0 Or toIndex >= TotalDevice Or fromIndex = toIndex Then Exit Sub
        Dim moved As DeviceClass = Device(fromIndex)
        Dim movedStatus As DeviceStatusUC = DeviceStatus(fromIndex)
        Dim boardNode As TreeNode = trvDeviceMgr.Nodes("Board")
        Dim node As TreeNode = boardNode.Nodes(fromIndex)
        ' Removing first and then inserting at toIndex leaves the device at toIndex either way:
        ' moving A in [A,B,C,D] from 0 to 2 gives [B,C,D] and then [B,C,A,D].
        Device.RemoveAt(fromIndex)
        Device.Insert(toIndex, moved)
        DeviceStatus.RemoveAt(fromIndex)
        DeviceStatus.Insert(toIndex, movedStatus)
        ' The selection follows the moved device.
        SelectedDeviceIndex = toIndex
        node.Remove()
        boardNode.Nodes.Insert(toIndex, node)
        DeviceChange = True
        MarkDesignChanged()
        ' The node was detached and reinserted, so it is selected again to show the moved device.
        trvDeviceMgr.SelectedNode = node
    End Sub

    ''' <summary>
    ''' Shows the board status of the board node, also when it is already selected or no device is
    ''' left.
    ''' </summary>
    Private Sub ShowBoardNode()
        ' With no device left the board panel is emptied and shown here, since the selection logic
        ' below has nothing to rebuild.
        If TotalDevice = 0 Then
            CurrentPanel.Hide()
            pnlBoardStatus.Controls.Clear()
            pnlBoardStatus.Show()
            CurrentPanel = pnlBoardStatus
            ActivePanel = "Board Status"
            FloatingStatus.Hide()
            PMBusLoop.DisableTimer() ' AfterSelect touches no timer when no device is left
        End If
        ' Setting SelectedNode to the node already selected raises no AfterSelect, so in that case
        ' the handler is called directly.
        If trvDeviceMgr.SelectedNode Is trvDeviceMgr.Nodes("Board") Then
            trvDeviceMgr_AfterSelect(trvDeviceMgr, New TreeViewEventArgs(trvDeviceMgr.SelectedNode))
        Else
            trvDeviceMgr.SelectedNode = trvDeviceMgr.Nodes("Board")
        End If
    End Sub

    ''' <summary>
    ''' An asterisk in the title marks unsaved changes (see tsmOpenDesign_Click).
    ''' </summary>
    Private Sub MarkDesignChanged()
        ' Adds at most one asterisk, so the Contains("*") checks and Replace("*", "") in the save
        ' prompts work after any number of changes.
        If Not Me.Text.Contains("*") Then Me.Text &= "*"
    End Sub

    ''' <summary>
    ''' Reads the whole register image of one device with its family's read routine. Returns the
    ''' routine's status, 0 on success.
    ''' </summary>
    Private Function ReadDeviceRegisters(ByVal index As Integer) As Integer
        ' The read routines take no device index, so SelectedDeviceIndex is pointed at index for
        ' the call and put back afterwards.
        Dim savedIndex As Integer = SelectedDeviceIndex
        Dim result As Integer = 0
        SelectedDeviceIndex = index
        ' A family with no case here is not read, and 0 is returned.
        Select Case Device(index).Family
            Case "Rocky"
                result = i2cReadRockyDevice()
            Case "RockyR2"
                result = i2cReadRockyR2Device()
            Case "Acadia"
                result = i2cReadAcadiaDevice()
            Case "AcadiaR1", "Evsanor"
                result = i2cReadAcadiaR1Device()
            Case "AcadiaR2"
                result = i2cReadAcadiaR2Device()
            Case "AcadieR0"
                result = i2cReadAcadieR0Device()
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1", "Comanche", "Baxter", "Katahdin", "Salem", "Meldara", "MeldaraB", "M2"
                result = i2cReadAllRegister()
        End Select
        SelectedDeviceIndex = savedIndex
        Return result
    End Function

    ''' <summary>
    ''' Sends CLEAR_FAULTS (03h) to every loop that has a PMBus address.
    ''' </summary>
    Public Sub clearFaults()
        Dim savedIndex As Integer = SelectedDeviceIndex
        ' Returns before SelectedDeviceIndex is changed, so nothing needs restoring.
        If Not UsbOk Then
            tssMessage.Text = "USB dongle not connected, faults not cleared"
            Exit Sub
        End If
        For index = 0 To TotalDevice - 1
            ' SelectedDeviceIndex points at each device in turn while its loops are written, and
            ' is restored after the last one.
            SelectedDeviceIndex = index
            For loopIndex = 0 To Device(index).NumberOfLoops - 1
                ' The 7-bit address is doubled to the 8-bit bus form, so 0x40 becomes 0x80;
                ' addresses up to 0x7F, as the editor allows, double to at most 0xFE and fit a
                ' Byte.
                If Device(index).LoopNumber(loopIndex).PMBusAddress <> 0 Then pmbWriteCommand(CByte(Device(index).LoopNumber(loopIndex).PMBusAddress * 2), loopIndex, &H3)
            Next
        Next
        SelectedDeviceIndex = savedIndex
        tssMessage.Text = "Ready"
    End Sub

    Private Sub LaunchLinearFormat()
        Dim calculator As New LinearFormatForm
        calculator.Show()
    End Sub

    Private Sub LaunchSequencing()
        ' Sequencing and Vout need at least one device; the linear format calculator and the i2c
        ' bus window open without one.
        If TotalDevice = 0 Then MsgBox("Please add a device first.") : Exit Sub
        Dim sequencing As New SequencingForm
        sequencing.Show()
    End Sub

    Private Sub LaunchVout()
        If TotalDevice = 0 Then MsgBox("Please add a device first.") : Exit Sub
        Dim vout As New VoutForm
        vout.Show()
    End Sub

    ''' <summary>
    ''' Opens the programmer of the selected device's family.
    ''' </summary>
    Private Sub LaunchMultiDeviceProgrammer()
        Dim programmer As Form = Nothing
        If TotalDevice = 0 Then MsgBox("Please add a device first.") : Exit Sub
        ' Only the selected device's family decides, not the rest of the board; a family without a
        ' case gets the message below.
        Select Case Device(SelectedDeviceIndex).Family
            Case "Baxter"
                programmer = New BaxterProgrammer
            Case "Comanche"
                programmer = New ComancheProgrammer
            Case "Katahdin"
                programmer = New KatahdinProgrammer
            Case "M2"
                programmer = New M2Programmer
            Case "Meldara", "MeldaraB"
                programmer = New MeldaraProgrammer
            Case "RockyR2"
                programmer = New RockyR2Programmer
            Case "Salem"
                programmer = New SalemProgrammer
        End Select
        If programmer Is Nothing Then
            MsgBox("There is no programmer for " & Device(SelectedDeviceIndex).Family & " devices.", MsgBoxStyle.Information)
        Else
            programmer.Show()
        End If
    End Sub

    Private Sub LaunchI2CBus()
        Dim i2cBus As New I2CBusForm
        i2cBus.Show()
    End Sub

    ''' <summary>
    ''' Opens the inductor and capacitor ripple tool of the selected device's family.
    ''' </summary>
    Private Sub LaunchInductorCin()
        Dim ripple As Form = Nothing
        If TotalDevice = 0 Then MsgBox("Please add a device first.") : Exit Sub
        ' As with the programmer, only the selected device's family decides which ripple tool
        ' opens.
        Select Case Device(SelectedDeviceIndex).Family
            Case "Baxter"
                ripple = New BaxterRipple
            Case "Comanche"
                ripple = New ComancheRipple
            Case "Katahdin"
                ripple = New KatahdinRipple
            Case "Meldara", "MeldaraB"
                ripple = New MeldaraRipple
            Case "Salem"
                ripple = New SalemRipple
        End Select
        If ripple Is Nothing Then
            MsgBox("There is no ripple simulator for " & Device(SelectedDeviceIndex).Family & " devices.", MsgBoxStyle.Information)
        Else
            ripple.Show()
        End If
    End Sub

    ''' <summary>
    ''' The Options flags and the last design are kept as Name=Value lines in OptionsFile.
    ''' </summary>
    Private Sub LoadOptions()
        Dim name, value As String
        ' Without the file the current defaults stay.
        If Not File.Exists(OptionsFile) Then Exit Sub
        Try
            For Each optionLine As String In File.ReadAllLines(OptionsFile)
                If optionLine.IndexOf("=") < 0 Then Continue For
                ' Split at the first "=", so a value may itself contain "=", as a path could.
                name = optionLine.Substring(0, optionLine.IndexOf("="))
                value = optionLine.Substring(optionLine.IndexOf("=") + 1)
                ' Unknown names are ignored.
                Select Case name
                    Case "AutoWrite"
                        ' CBool reads back the "True"/"False" text written by SaveOptions; a value
                        ' it cannot convert throws, and the Catch ends the whole read, leaving
                        ' later lines unapplied.
                        AutoWrite = CBool(value)
                    Case "AutoLoadFormerDesign"
                        AutoLoadFormerDesign = CBool(value)
                    Case "ShowRegisterMapFirst"
                        ShowRegisterMapFirst = CBool(value)
                    Case "EnableTelemetryUpdate"
                        EnableTelemetryUpdate = CBool(value)
                    Case "ShowFloatingStatus"
                        ShowFloatingStatus = CBool(value)
                    Case "GenerateAutoPopulateBusTransactionFile"
                        generateBusTransactionFileDuringAutoPopulate = CBool(value)
                    Case "ActiveDesign"
                        ActiveDesign = value
                End Select
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SaveOptions()
        Try
            ' Booleans concatenate as "True"/"False"; the file is rewritten whole each time, and a
            ' write error is swallowed so closing goes on.
            File.WriteAllLines(OptionsFile, New String() {"AutoWrite=" & AutoWrite, "AutoLoadFormerDesign=" & AutoLoadFormerDesign, "ShowRegisterMapFirst=" & ShowRegisterMapFirst,
                                                          "EnableTelemetryUpdate=" & EnableTelemetryUpdate, "ShowFloatingStatus=" & ShowFloatingStatus,
                                                          "GenerateAutoPopulateBusTransactionFile=" & generateBusTransactionFileDuringAutoPopulate, "ActiveDesign=" & ActiveDesign})
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
