' Rebuilds the right-hand side of the main form whenever a node in the device tree is selected.
' The root node shows a board status panel with one status control per device. A device node shows
' a register-map control chosen by device family, license and user level. A loop node shows the
' PMBus command panel for that loop, or falls back to the register map for the excluded cases. The
' USB, floating-status and PMBus-loop timers are stopped before any panel is touched. Each branch
' restarts only the timers it needs, and the USB timer is restarted at the end. The branches share
' SelectedDeviceIndex, SelectedLoopIndex, CurrentPanel, ActivePanel and offlineWarning with the
' rest of the form.
Imports ElviNex.RegisterList
Imports System.Threading

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "PMBus Loop"
    ''' <summary>
    ''' Runs on every selection change. The panel switching is guarded by TotalDevice, but the
    ''' configuration-pointer check at the end is outside that guard and runs on every call. The
    ''' tree is assumed to list device nodes directly under the root, in the same order as the
    ''' Device array, so a node's index doubles as a device index.
    ''' </summary>
    Private Sub trvDeviceMgr_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvDeviceMgr.AfterSelect
        Dim j As Integer 'regmap
        Dim k As Integer 'regmap
        ' Receives the live word read from the device in the final check; it is reset to 0 just
        ' before that check.
        Dim m As Integer 'rockyr2 cnfg lock check
        ' Computed once per selection from the device and node index, and consulted only by the
        ' loop-node condition.
        Dim Ical As Boolean
        ' With no devices added, the timers are left alone and no panel is rebuilt.
        If TotalDevice <> 0 Then
            ' All three periodic timers are stopped first so that no timer tick reads or repaints
            ' a panel while its controls are being cleared and recreated.
            StopUsbTimer()
            FloatingStatus.DisableTimer()
            PMBusLoop.DisableTimer()
            ' For a loop node the device is the parent. For example, the third loop under the
            ' second device has Level 2 and Parent.Index 1, so SelectedDeviceIndex becomes 1. For
            ' the root node (Level 0) the previous SelectedDeviceIndex is kept.
            If trvDeviceMgr.SelectedNode.Level = 2 Then 'PMBus
                SelectedDeviceIndex = trvDeviceMgr.SelectedNode.Parent.Index
            ElseIf trvDeviceMgr.SelectedNode.Level = 1 Then
                SelectedDeviceIndex = trvDeviceMgr.SelectedNode.Index
            End If

            'regmap
            Ical = Not (((Device(SelectedDeviceIndex).Family = "RockyR2") And (trvDeviceMgr.SelectedNode.Index = 3) And (Device(SelectedDeviceIndex).CombinedCD)))

            ' Root node: the board status panel is rebuilt from scratch on every selection, so
            ' devices added or removed since the last visit are reflected.
            If trvDeviceMgr.SelectedNode.Level = 0 Then 'Board Status
                ActivePanel = "Board Status"
                CurrentPanel.Hide()
                pnlBoardStatus.Controls.Clear()
                ' Status controls are laid out left to right, 155 scaled pixels apart. For
                ' example, with Xscale = 1 and Yscale = 1, device j = 2 is placed at (315, 5).
                For j = 0 To TotalDevice - 1
                    Dim DeviceStatus1 = New DeviceStatusUC(j)
                    DeviceStatus(j) = DeviceStatus1
                    DeviceStatus1.Location = New System.Drawing.Point(5 + 155 * j * Xscale, 5 * Yscale)
                    ' The I2C address is shown as two hex digits. Hex(5) gives "5", which PadLeft
                    ' turns into "05", so the title ends in "0x05".
                    DeviceStatus(j).lblTitle.Text = Device(j).DeviceText & " " & "0x" & Hex(Device(j).I2CAddress).PadLeft(2, "0"c)
                    ' Copies each loop's text into the matching LoopStatus slot. DeviceStatusUC(j)
                    ' must expose at least Numberofloops slots or the indexing fails.
                    For k = 0 To Device(j).Numberofloops - 1
                        DeviceStatus(j).LoopStatus(k).Title = Device(j).LoopNumber(k).LoopText
                    Next
                    pnlBoardStatus.Controls.Add(DeviceStatus1)
                Next
                ' Cleared because the board status panel now matches the current device list.
                DeviceChange = False
                pnlBoardStatus.Show()
                CurrentPanel = pnlBoardStatus
                ' The floating status timer is re-enabled even though the window is hidden on the
                ' next line, so its periodic work keeps running in the background.
                FloatingStatus.EnableTimer()
                FloatingStatus.Hide()
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black

            ElseIf trvDeviceMgr.SelectedNode.Level = 1 Then 'regmap
                ' Device node: shows the register map for the device whose node was clicked.
                ActivePanel = "Register Map"
                CurrentPanel.Hide()
                ' Same value as the one set earlier for Level 1; the node's own index is the
                ' device index.
                SelectedDeviceIndex = trvDeviceMgr.SelectedNode.Index
                pnlDevice.Controls.Clear()
                ' There is no Case Else, so an unlisted family leaves pnlDevice empty but still
                ' shows it and still records the family in CurrentRegMap.
                Select Case Device(SelectedDeviceIndex).Family
                    Case "Manhattan"
                        ' A valid license or one of the three elevated user levels gets the full
                        ' device control. Anyone else gets the restricted register-map control.
                        If ValidLicense Or (Board.UserLevel = "FAE") Or (Board.UserLevel = "MOUNTAIN") Or (Board.UserLevel = "POWERUSER") Then
                            ManhattanDevice = New ManhattanDeviceUC
                            ManhattanDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                            pnlDevice.Controls.Add(ManhattanDevice)
                        Else
                            ManhattanBlankDevice = New ManhattanRegisterMapPolUC
                            ManhattanBlankDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                            pnlDevice.Controls.Add(ManhattanBlankDevice)
                        End If
                    Case "ManhattanSVID"
                        If ValidLicense Or (Board.UserLevel = "FAE") Or (Board.UserLevel = "MOUNTAIN") Or (Board.UserLevel = "POWERUSER") Then
                            ManhattanSVIDDevice = New ManhattanSVIDDeviceUC
                            ManhattanSVIDDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                            pnlDevice.Controls.Add(ManhattanSVIDDevice)
                        Else
                            ' Without a license or elevated level, the part number chooses between
                            ' the two restricted variants. Three part numbers get the non-PMBus
                            ' map and any other gets the general one.
                            Select Case Device(SelectedDeviceIndex).PartNumber
                                Case "IR38165", "IR38265", "IR38365"
                                    ManhattanSVIDNonPMBusDevice = New ManhattanSVIDRegMapNonPMBusUC
                                    ManhattanSVIDNonPMBusDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                                    pnlDevice.Controls.Add(ManhattanSVIDNonPMBusDevice)
                                Case Else
                                    ManhattanSVIDPolDevice = New ManhattanSVIDRegisterMapPolUC
                                    ManhattanSVIDPolDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                                    pnlDevice.Controls.Add(ManhattanSVIDPolDevice)
                            End Select

                        End If
                    Case "ManhattanSVIDR1"
                        If ValidLicense Or (Board.UserLevel = "FAE") Or (Board.UserLevel = "MOUNTAIN") Or (Board.UserLevel = "POWERUSER") Then
                            ManhattanSVIDR1Device = New ManhattanSVIDR1DeviceUC
                            ManhattanSVIDR1Device.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                            pnlDevice.Controls.Add(ManhattanSVIDR1Device)
                        Else
                            Select Case Device(SelectedDeviceIndex).PartNumber
                                Case "IR38165R1", "IR38265R1", "IR38365R1"
                                    ManhattanSVIDR1NonPMBusDevice = New ManhattanSVIDR1RegMapNonPMBusUC
                                    ManhattanSVIDR1NonPMBusDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                                    pnlDevice.Controls.Add(ManhattanSVIDR1NonPMBusDevice)
                                    ' ChangeToolTip is called only after the control has been
                                    ' added to the panel.
                                    ManhattanSVIDR1NonPMBusDevice.ChangeToolTip()

                                Case Else
                                    ManhattanSVIDR1PolDevice = New ManhattanSVIDR1RegisterMapPolUC
                                    ManhattanSVIDR1PolDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                                    pnlDevice.Controls.Add(ManhattanSVIDR1PolDevice)
                                    ManhattanSVIDR1PolDevice.ChangeToolTip()
                            End Select

                        End If
                    Case "Rocky"
                        If ValidLicense Or (Board.UserLevel = "FAE") Or (Board.UserLevel = "MOUNTAIN") Or (Board.UserLevel = "POWERUSER") Then
                            RockyDevice = New RockyDeviceUC
                            RockyDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                            pnlDevice.Controls.Add(RockyDevice)
                        Else
                            RockyBlankDevice = New RockyRegisterMapPolUC
                            RockyBlankDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                            pnlDevice.Controls.Add(RockyBlankDevice)
                        End If
                    ' From this family down, the control is created with no license or user-level
                    ' check.
                    Case "RockyR2"
                        RockyR2Device = New RockyR2DeviceUC
                        RockyR2Device.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                        pnlDevice.Controls.Add(RockyR2Device)
                    Case "Comanche"
                        ComancheDevice = New ComancheDeviceUC
                        ComancheDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                        pnlDevice.Controls.Add(ComancheDevice)
                    Case "Baxter"
                        BaxterDevice = New BaxterDeviceUC
                        BaxterDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                        pnlDevice.Controls.Add(BaxterDevice)
                    Case "Katahdin"
                        KatahdinDevice = New KatahdinDeviceUC
                        KatahdinDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                        pnlDevice.Controls.Add(KatahdinDevice)
                    Case "Acadia"
                        AcadiaDevice = New AcadiaDeviceUC
                        AcadiaDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                        pnlDevice.Controls.Add(AcadiaDevice)
                    Case "AcadiaR1"
                        AcadiaR1Device = New AcadiaR1DeviceUC
                        AcadiaR1Device.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                        pnlDevice.Controls.Add(AcadiaR1Device)
                    Case "AcadiaR2"
                        AcadiaR2Device = New AcadiaR2DeviceUC
                        AcadiaR2Device.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                        pnlDevice.Controls.Add(AcadiaR2Device)
                    Case "AcadieR0"
                        AcadieR0Device = New AcadieR0DeviceUC
                        AcadieR0Device.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                        pnlDevice.Controls.Add(AcadieR0Device)
                    Case "Evsanor"
                        EvsanorDevice = New EvsanorDeviceUC
                        EvsanorDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                        pnlDevice.Controls.Add(EvsanorDevice)
                    Case "Salem"
                        SalemDevice = New SalemDeviceUC
                        SalemDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                        pnlDevice.Controls.Add(SalemDevice)
                    Case "TerminatorR0"
                        TerminatorR0Device = New TerminatorR0DeviceUC
                        TerminatorR0Device.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                        pnlDevice.Controls.Add(TerminatorR0Device)
                    Case "Meldara", "MeldaraB"
                        MeldaraDevice = New MeldaraDeviceUC
                        MeldaraDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)

                        pnlDevice.Controls.Add(MeldaraDevice)
                    Case "M2"
                        M2Device = New M2DeviceUC
                        M2Device.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                        pnlDevice.Controls.Add(M2Device)
                End Select

                ' Records which family's register map is currently displayed, for use elsewhere on
                ' the form.
                CurrentRegMap = Device(SelectedDeviceIndex).Family
                pnlDevice.Show()
                CurrentPanel = pnlDevice

                ' Points the floating status window at the selected device before deciding whether
                ' to show it.
                FloatingStatus.AddDeviceStatus(SelectedDeviceIndex)

                ' The floating window and its timer run only when the user has chosen to show it;
                ' otherwise it stays hidden and its timer stays off.
                If ShowFloatingStatus Then
                    FloatingStatus.Show()
                    FloatingStatus.EnableTimer()
                Else
                    FloatingStatus.Hide()
                End If
                ' An i2cOK value other than 2 is treated as a device whose I2C link is not ready.
                ' offlineWarning is set to True after the message, so the box appears only once,
                ' however many nodes are selected later.
                If UsbOk = True And Device(SelectedDeviceIndex).i2cOK <> 2 And offlineWarning = False Then
                    MsgBox("I2C connection is not ready for this device. Please connect to the device. If you are attempting to run the GUI in offline mode, please DISCONNECT the dongle and add the device again to load preset values or Load config file now.")
                    offlineWarning = True

                End If
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            Else 'PMBus
                ' VB's And binds tighter than Or, so the FAE, MOUNTAIN and POWERUSER tests sit
                ' inside the last parentheses. They override only the six part-number exclusions.
                ' The Meldara, MeldaraB and Katahdin families, a gray node, loop 3 of a Rocky device
                ' with CombinedCD, and a False Ical still send every user to the register-map
                ' fallback below. Ical is set above and read only here. It is False only for loop
                ' index 3 of a RockyR2 device with CombinedCD set. And and Or do not
                ' short-circuit, so every operand is evaluated.
                If Device(SelectedDeviceIndex).Family <> "Meldara" And Device(SelectedDeviceIndex).Family <> "MeldaraB" And
                    trvDeviceMgr.SelectedNode.BackColor <> Color.Gray And Device(SelectedDeviceIndex).Family <> "Katahdin" And Not ((Device(SelectedDeviceIndex).Family = "Rocky") And (trvDeviceMgr.SelectedNode.Index = 3) And (Device(SelectedDeviceIndex).CombinedCD)) And Ical _
                    And ((Device(SelectedDeviceIndex).PartNumber <> "IR38165") And (Device(SelectedDeviceIndex).PartNumber <> "IR38265") And (Device(SelectedDeviceIndex).PartNumber <> "IR38365") And (Device(SelectedDeviceIndex).PartNumber <> "IR38165R1") And (Device(SelectedDeviceIndex).PartNumber <> "IR38265R1") And (Device(SelectedDeviceIndex).PartNumber <> "IR38365R1") Or (Board.UserLevel = "FAE") Or (Board.UserLevel = "MOUNTAIN") Or (Board.UserLevel = "POWERUSER")) Then
                    ' Loop node that passed the filter: shows the PMBus command panel for this
                    ' loop.
                    ActivePanel = "PMBus"
                    CurrentPanel.Hide()
                    ' The node's index within its device is the loop index. It keys the per-loop
                    ' continuous-read flag below.
                    SelectedLoopIndex = trvDeviceMgr.SelectedNode.Index
                    ' Resets the device index from the parent, so later references to Parent.Index
                    ' and SelectedDeviceIndex name the same device.
                    SelectedDeviceIndex = trvDeviceMgr.SelectedNode.Parent.Index
                    'AcadiaR1 get customer name
                    If Device(SelectedDeviceIndex).Family = "AcadiaR1" Then
                        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.CNFG_MFR_EN_TORRITIX) = 1 Then
                            Board.Customer = "TORRITIX"
                        ElseIf GetWordRegisterValue(SelectedDeviceIndex, AcadiaR1RegisterList.AcadiaR1.CNFG_MFR_EN_HP) = 1 Then
                            Board.Customer = "IXVEVO"
                        End If
                    ElseIf Device(SelectedDeviceIndex).Family = "Acadia" Then
                        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.CNFG_MFR_EN_TORRITIX) = 1 Then
                            Board.Customer = "TORRITIX"
                        ElseIf GetWordRegisterValue(SelectedDeviceIndex, AcadiaRegisterList.Acadia.CNFG_MFR_EN_HP) = 1 Then
                            Board.Customer = "IXVEVO"
                        End If
                    ElseIf Device(SelectedDeviceIndex).Family = "AcadiaR2" Then
                        If GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.CNFG_MFR_EN_TORRITIX) = 1 Then
                            Board.Customer = "TORRITIX"
                        ElseIf GetWordRegisterValue(SelectedDeviceIndex, AcadiaR2RegisterList.AcadiaR2.CNFG_MFR_EN_HP) = 1 Then
                            Board.Customer = "IXVEVO"
                        End If
                    ElseIf Device(SelectedDeviceIndex).Family = "AcadieR0" Then
                        If GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.CNFG_MFR_EN_TORRITIX) = 1 Then
                            Board.Customer = "TORRITIX"
                        ElseIf GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.CNFG_MFR_EN_HP) = 1 Then
                            Board.Customer = "IXVEVO"
                        End If
                    Else
                        ' Every other family clears the customer string, so a value set for an
                        ' earlier device does not carry over.
                        Board.Customer = ""
                    End If

                    ' The sort button's caption doubles as the sort state: "A-Z" selects the
                    ' sorted loader. Both branches build the same command-set key and pass it to a
                    ' different loader.
                    If PMBusLoop.ucPMBusCommand.btnSortCommand.Text = "A-Z" Then
                        'A-Z
                        If Device(trvDeviceMgr.SelectedNode.Parent.Index).Family = "Rocky" Or Device(trvDeviceMgr.SelectedNode.Parent.Index).Family = "RockyR2" Then
                            If trvDeviceMgr.SelectedNode.Index < 4 Then
                                PMBusLoop.ucPMBusCommand.LoadPMBusCommandSorted(Device(trvDeviceMgr.SelectedNode.Parent.Index).Family & " Switcher")
                            Else
                                PMBusLoop.ucPMBusCommand.LoadPMBusCommandSorted(Device(trvDeviceMgr.SelectedNode.Parent.Index).Family & " LDO")
                            End If
                        ElseIf Device(trvDeviceMgr.SelectedNode.Parent.Index).Family = "Acadia" Or _
                        Device(trvDeviceMgr.SelectedNode.Parent.Index).Family = "AcadiaR1" Or _
                        Device(trvDeviceMgr.SelectedNode.Parent.Index).Family = "AcadiaR2" Or _
                        Device(trvDeviceMgr.SelectedNode.Parent.Index).Family = "AcadieR0" Or _
                        Device(SelectedDeviceIndex).Family = "Evsanor" Then
                            ' These families always load their switcher command set, whatever the
                            ' loop index.
                            PMBusLoop.ucPMBusCommand.LoadPMBusCommandSorted(Device(trvDeviceMgr.SelectedNode.Parent.Index).Family & " Switcher")

                        Else
                            ' Every other family uses its family string alone as the command-set
                            ' key.
                            PMBusLoop.ucPMBusCommand.LoadPMBusCommandSorted(Device(trvDeviceMgr.SelectedNode.Parent.Index).Family)
                        End If
                    Else
                        If Device(trvDeviceMgr.SelectedNode.Parent.Index).Family = "Rocky" Or Device(trvDeviceMgr.SelectedNode.Parent.Index).Family = "RockyR2" Then
                            If trvDeviceMgr.SelectedNode.Index < 4 Then
                                PMBusLoop.ucPMBusCommand.LoadPMBusCommand(Device(trvDeviceMgr.SelectedNode.Parent.Index).Family & " Switcher")
                            Else
                                PMBusLoop.ucPMBusCommand.LoadPMBusCommand(Device(trvDeviceMgr.SelectedNode.Parent.Index).Family & " LDO")
                            End If
                        ElseIf Device(trvDeviceMgr.SelectedNode.Parent.Index).Family = "Acadia" Or _
                        Device(trvDeviceMgr.SelectedNode.Parent.Index).Family = "AcadiaR1" Or _
                        Device(trvDeviceMgr.SelectedNode.Parent.Index).Family = "AcadiaR2" Or _
                        Device(trvDeviceMgr.SelectedNode.Parent.Index).Family = "AcadieR0" Or _
                        Device(SelectedDeviceIndex).Family = "Evsanor" Then
                            PMBusLoop.ucPMBusCommand.LoadPMBusCommand(Device(trvDeviceMgr.SelectedNode.Parent.Index).Family & " Switcher")

                        Else
                            PMBusLoop.ucPMBusCommand.LoadPMBusCommand(Device(trvDeviceMgr.SelectedNode.Parent.Index).Family)
                        End If
                    End If
                    ' Called in this order: size the command list, fill in command values, add
                    ' status labels, then lay out the buttons and summary. Each step works on what
                    ' the previous one built.
                    PMBusLoop.ucPMBusCommand.AdjustCommand()
                    PMBusLoop.PopulateCommand()
                    PMBusLoop.AddStatusLabel()
                    PMBusLoop.AdjustButtonAndSummary()
                    'check loopreadpmbus
                    If EnableLoopReadPMBus(SelectedLoopIndex) = True Then
                        EnableReadPMBus = True
                        PMBusLoop.btnContinuous.Text = "Stop Updating"
                        PMBusLoop.btnContinuous.BackColor = Color.Orange
                        PMBusLoop.btnReadOnce.Enabled = False
                    Else
                        EnableReadPMBus = False
                        PMBusLoop.btnContinuous.Text = "Continuous Update"
                        PMBusLoop.btnContinuous.BackColor = Color.White
                        PMBusLoop.btnReadOnce.Enabled = True
                    End If

                    ' The loop timer is enabled only after the panel is fully populated, so the
                    ' first tick finds commands to update.
                    PMBusLoop.EnableTimer()
                    pnlPMBus.Show()
                    ' Unlike the I2C warning, this message has no once-only flag. It appears on
                    ' every loop selection while CheckBoardStatus is False.
                    If CheckBoardStatus = False Then
                        MsgBox("Telemetry update is disabled, please refresh data by either selecting Enable Telemetry Update in the Options Menu or Click Read Once.")

                    End If
                    CurrentPanel = pnlPMBus


                    ' The basic/all command filter radio buttons appear only for these three
                    ' families and are hidden for all others.
                    If Device(trvDeviceMgr.SelectedNode.Parent.Index).Family = "Manhattan" Or _
                    Device(trvDeviceMgr.SelectedNode.Parent.Index).Family = "ManhattanSVID" Or _
                    Device(trvDeviceMgr.SelectedNode.Parent.Index).Family = "ManhattanSVIDR1" Then
                        PMBusLoop.radBasicCommands.Visible = True
                        PMBusLoop.radAllCommands.Visible = True
                    Else
                        PMBusLoop.radBasicCommands.Visible = False
                        PMBusLoop.radAllCommands.Visible = False
                    End If

                    FloatingStatus.AddDeviceStatus(SelectedDeviceIndex)

                    If ShowFloatingStatus Then
                        FloatingStatus.Show()
                        FloatingStatus.EnableTimer()
                    Else
                        FloatingStatus.Hide()
                    End If
                    ' This warning adds an OnlineMode = False condition to the register-map
                    ' version and shares offlineWarning with it, so whichever fires first
                    ' suppresses the others.
                    If UsbOk = True And Device(SelectedDeviceIndex).i2cOK <> 2 And offlineWarning = False And OnlineMode = False Then
                        MsgBox("I2C connection is not ready for this device. Please connect the device OR if attend to run GUI offline, please DISCONNECT the dongle and add device again. If not, please ignore this warning.")
                        offlineWarning = True

                    End If

                    ' For these three families, a forced offline mode leaves a red status message
                    ' in place of "Ready".
                    If (Device(SelectedDeviceIndex).Family = "Baxter" Or Device(SelectedDeviceIndex).Family = "Comanche" Or Device(SelectedDeviceIndex).Family = "Salem") And OnlineMode = False Then
                        tssMessage.Text = "This device does not support PMBus Force Offline Mode. Please switch back to Online Mode."
                        tssMessage.ForeColor = Color.Red
                    Else
                        tssMessage.Text = "Ready"
                        tssMessage.ForeColor = Color.Black
                    End If

                    'iic
                Else
                    ' Fallback for loop nodes rejected by the filter: the mode indicator is
                    ' cleared and the device's register map is shown instead of the PMBus panel.
                    tssMode.Text = ""
                    tssMode.BackColor = Color.White
                    ActivePanel = "Register Map"
                    CurrentPanel.Hide()
                    ' The node is a loop, so the device index must come from its parent.
                    SelectedDeviceIndex = trvDeviceMgr.SelectedNode.Parent.Index
                    pnlDevice.Controls.Clear()
                    Select Case Device(SelectedDeviceIndex).Family
                        Case "Manhattan"
                            ' The gating here differs from the device-node branch. These families
                            ' check only ValidLicense, and the Rocky case below checks only the
                            ' user level.
                            If ValidLicense Then
                                ManhattanDevice = New ManhattanDeviceUC
                                ManhattanDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                                pnlDevice.Controls.Add(ManhattanDevice)
                            Else
                                ManhattanBlankDevice = New ManhattanRegisterMapPolUC
                                ManhattanBlankDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                                pnlDevice.Controls.Add(ManhattanBlankDevice)
                            End If
                        Case "ManhattanSVID"
                            If ValidLicense Then
                                ManhattanSVIDDevice = New ManhattanSVIDDeviceUC
                                ManhattanSVIDDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                                pnlDevice.Controls.Add(ManhattanSVIDDevice)
                            Else
                                Select Case Device(SelectedDeviceIndex).PartNumber
                                    Case "IR38165", "IR38265", "IR38365"
                                        ManhattanSVIDNonPMBusDevice = New ManhattanSVIDRegMapNonPMBusUC
                                        ManhattanSVIDNonPMBusDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                                        pnlDevice.Controls.Add(ManhattanSVIDNonPMBusDevice)
                                    Case Else
                                        ManhattanSVIDPolDevice = New ManhattanSVIDRegisterMapPolUC
                                        ManhattanSVIDPolDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                                        pnlDevice.Controls.Add(ManhattanSVIDPolDevice)
                                End Select
                            End If
                        Case "ManhattanSVIDR1"
                            If ValidLicense Then
                                ManhattanSVIDR1Device = New ManhattanSVIDR1DeviceUC
                                ManhattanSVIDR1Device.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                                pnlDevice.Controls.Add(ManhattanSVIDR1Device)
                            Else
                                Select Case Device(SelectedDeviceIndex).PartNumber
                                    Case "IR38165R1", "IR38265R1", "IR38365R1"
                                        ManhattanSVIDR1NonPMBusDevice = New ManhattanSVIDR1RegMapNonPMBusUC
                                        ManhattanSVIDR1NonPMBusDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                                        pnlDevice.Controls.Add(ManhattanSVIDR1NonPMBusDevice)
                                    Case Else
                                        ManhattanSVIDR1PolDevice = New ManhattanSVIDR1RegisterMapPolUC
                                        ManhattanSVIDR1PolDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                                        pnlDevice.Controls.Add(ManhattanSVIDR1PolDevice)
                                End Select
                            End If
                        Case "Rocky"
                            If Board.UserLevel = "FAE" Or Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Then
                                RockyDevice = New RockyDeviceUC
                                RockyDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                                pnlDevice.Controls.Add(RockyDevice)
                            Else
                                RockyBlankDevice = New RockyRegisterMapPolUC
                                RockyBlankDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                                pnlDevice.Controls.Add(RockyBlankDevice)
                            End If
                        ' This list has no TerminatorR0 or M2 case, so those families get an empty
                        ' register-map panel on this path.
                        Case "RockyR2"
                            RockyR2Device = New RockyR2DeviceUC
                            RockyR2Device.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                            pnlDevice.Controls.Add(RockyR2Device)
                        Case "Comanche"
                            ComancheDevice = New ComancheDeviceUC
                            ComancheDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                            pnlDevice.Controls.Add(ComancheDevice)
                        Case "Baxter"
                            BaxterDevice = New BaxterDeviceUC
                            BaxterDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                            pnlDevice.Controls.Add(BaxterDevice)
                        Case "Katahdin"
                            KatahdinDevice = New KatahdinDeviceUC
                            KatahdinDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                            pnlDevice.Controls.Add(KatahdinDevice)
                        Case "Acadia"
                            AcadiaDevice = New AcadiaDeviceUC
                            AcadiaDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                            pnlDevice.Controls.Add(AcadiaDevice)
                        Case "AcadiaR1"
                            AcadiaR1Device = New AcadiaR1DeviceUC
                            AcadiaR1Device.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                            pnlDevice.Controls.Add(AcadiaR1Device)
                        Case "AcadiaR2"
                            AcadiaR2Device = New AcadiaR2DeviceUC
                            AcadiaR2Device.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                            pnlDevice.Controls.Add(AcadiaR2Device)
                        Case "AcadieR0"
                            AcadieR0Device = New AcadieR0DeviceUC
                            AcadieR0Device.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                            pnlDevice.Controls.Add(AcadieR0Device)
                        Case "Evsanor"
                            EvsanorDevice = New EvsanorDeviceUC
                            EvsanorDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                            pnlDevice.Controls.Add(EvsanorDevice)
                        Case "Salem"
                            SalemDevice = New SalemDeviceUC
                            SalemDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                            pnlDevice.Controls.Add(SalemDevice)
                        Case "Meldara", "MeldaraB"
                            MeldaraDevice = New MeldaraDeviceUC
                            MeldaraDevice.Location = New System.Drawing.Point(3 * Xscale, 3 * Yscale)
                            pnlDevice.Controls.Add(MeldaraDevice)
                    End Select

                    ' The remaining steps match the device-node branch: record the family, show
                    ' the panel, point and show or hide the floating window, and give the I2C
                    ' warning once.
                    CurrentRegMap = Device(SelectedDeviceIndex).Family
                    pnlDevice.Show()
                    CurrentPanel = pnlDevice

                    FloatingStatus.AddDeviceStatus(SelectedDeviceIndex)

                    If ShowFloatingStatus Then
                        FloatingStatus.Show()
                        FloatingStatus.EnableTimer()
                    Else
                        FloatingStatus.Hide()
                    End If
                    If UsbOk = True And Device(SelectedDeviceIndex).i2cOK <> 2 And offlineWarning = False Then
                        MsgBox("I2C connection is not ready for this device. Please connect the device OR if attend to run GUI offline, please DISCONNECT the dongle and add device again. If not, please ignore this warning.")
                        offlineWarning = True

                    End If
                End If
            End If


            ' Restarted after every branch, since it was stopped unconditionally at the top.
            StartUsbTimer()
        End If
        '2.0.5.2 warning here
        m = 0
        ' After the panel switch, a RockyR2 device node with USB up, an online connection and I2C
        ' ready (or forced) gets one extra check. The check runs after StartUsbTimer, so the USB
        ' timer is already running while any dialog is open.
        If trvDeviceMgr.SelectedNode.Level = 1 Then
            If Device(SelectedDeviceIndex).Family = "RockyR2" Then
                If UsbOk Then
                    If (Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk) And OnlineMode = True Then
                        ' Reads the word at the register's address from the device over I2C. Any
                        ' nonzero result skips the rest of the check.
                        m = i2cReadWord(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.NVM_PTR_CNFG.Address)
                        If m = 0 Then
                            Dim ptr As Integer
                            ' GetWordRegisterValue takes the register entry itself rather than its
                            ' address. The dialog appears only when both this value and the I2C
                            ' read are 0.
                            ptr = GetWordRegisterValue(SelectedDeviceIndex, RockyR2RegisterList.RockyR2.NVM_PTR_CNFG)
                            If ptr = 0 Then
                                Dim frmRockyCNFGProgramWarning As New RockyCNFGProgramWarning

                                ' ShowDialog is modal and blocks this handler until the warning
                                ' form is closed.
                                frmRockyCNFGProgramWarning.ShowDialog()

                            End If
                        End If
                    End If
                End If

            End If
        End If
    End Sub

#End Region
End Class
