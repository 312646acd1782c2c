Imports ElviNex.SalemRegisterList
''' <summary>
''' Handlers of the Salem register map's buttons and menus: single register and whole-map
''' read/write, config files, standard presets, field read, Iscale and MTP help.
''' </summary>
Partial Public Class SalemRegisterMapUC

    ''' <summary>
    ''' Result codes as the handlers pass them: 0 is success, -1 means no USB (the start value used
    ''' when UsbOk is false), and any other value, such as the -2 used when the i2c link is not up,
    ''' gets the device and address message.
    ''' </summary>
    Private Sub ShowResult(ByVal result As Integer)
        If result = 0 Then
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
        ElseIf result = -1 Then
            tssMessage.Text = "Check USB cable connections"
            tssMessage.ForeColor = Color.Red
        Else
            tssMessage.Text = "Check device 3.3V and i2c connection/address"
            tssMessage.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' The handlers set InSync on the selected device before calling this, so the strip shows the
    ''' outcome of the last whole-map read, write or file load.
    ''' </summary>
    Private Sub ShowSync()
        If Device(SelectedDeviceIndex).InSync Then
            tssSync.BackColor = Color.YellowGreen
            tssSync.Text = "In Sync"
        Else
            tssSync.BackColor = Color.Yellow
            tssSync.Text = "Off Sync"
        End If
    End Sub

    ''' <summary>
    ''' Shows the image, marking in YellowGreen the registers that differ from what was shown.
    ''' </summary>
    Private Sub ShowChanges()
        Dim shown As String
        ' RefreshRegMapCell resets each cell's colour to its region colour, so earlier YellowGreen
        ' marks are cleared and only cells whose text this refresh changed end up marked.
        For i As Integer = 0 To 255
            shown = lblRegisterMap(i).Text
            RefreshRegMapCell(i)
            If shown <> lblRegisterMap(i).Text Then lblRegisterMap(i).BackColor = Color.YellowGreen
        Next
        ' The 32 muxed read-only labels are copied from the device as they are, without any change
        ' marking.
        For i As Integer = 0 To 31
            lblMuxedReadOnly(i).Text = Device(SelectedDeviceIndex).MuxedReadOnly(i)
        Next
    End Sub

    ''' <summary>
    ''' A cell starts as WhiteSmoke, and the first range below that holds the address sets its
    ''' colour. An address outside every range stays WhiteSmoke.
    ''' </summary>
    Private Sub RefreshRegMapCell(ByVal i As Integer)
        lblRegisterMap(i).Text = Device(SelectedDeviceIndex).Buffer(i)
        lblRegisterMap(i).BackColor = Color.WhiteSmoke
        Select Case i
            Case 0 To Salem.MtpTrimEnd
                lblRegisterMap(i).BackColor = Color.Khaki
            Case Salem.MtpUserStart To Salem.MtpUserEnd
                lblRegisterMap(i).BackColor = Color.PeachPuff
            Case Salem.MtpMfrStart To Salem.MtpMfrEnd
                lblRegisterMap(i).BackColor = Color.LightBlue
            Case Salem.MtpReadOnlyStart To Salem.MtpReadOnlyEnd
                lblRegisterMap(i).BackColor = Color.BurlyWood
            Case Salem.MtpReadWriteStart To Salem.MtpReadWriteEnd
                lblRegisterMap(i).BackColor = Color.LightSteelBlue
            Case Salem.MtpUserReadOnlyStart To Salem.MtpUserReadOnlyEnd
                lblRegisterMap(i).BackColor = Color.BurlyWood
        End Select
    End Sub

    Private Sub btnReadAllRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadAllRegister.Click
        ' Orange on the message strip serves as a busy flag, so a second click during an operation
        ' is ignored. Each handler that sets it sets White again before it returns.
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        ' With no USB the result stays -1. With USB but no i2c link (i2cOK other than 2) and no
        ' ForceI2cPMBusOk it becomes -2, and no read is attempted.
        Dim result As Integer = -1
        If UsbOk Then result = If(Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk, i2cReadAllRegister(), -2)
        ' The image counts as in sync only after a successful read in online mode.
        Device(SelectedDeviceIndex).InSync = (result = 0 And OnlineMode)
        ' After a failed read the grid is left unchanged.
        If result = 0 Then ShowChanges()
        ShowResult(result)
        AddRegTreeNode()
        tssMessage.BackColor = Color.White
        ShowSync()
    End Sub

    Private Sub btnWriteAllRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteAllRegister.Click
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        ' The grid texts are copied into the image first, so edits made in the grid are what the
        ' 256-byte block write from address 0 sends.
        For i As Integer = 0 To 255
            Device(SelectedDeviceIndex).Buffer(i) = lblRegisterMap(i).Text
        Next
        Dim result As Integer = -1
        If UsbOk Then result = If(Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk, i2cWriteBlockRegister(0, 256), -2)
        Device(SelectedDeviceIndex).InSync = (result = 0 And OnlineMode)
        ShowResult(result)
        AddRegTreeNode()
        tssMessage.BackColor = Color.White
        ShowSync()
    End Sub

    Private Sub btnWriteRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteRegister.Click
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        ' The address box is read as hex, so "1A" gives 26. Text that is not hex makes CInt throw.
        Dim address As Integer = CInt("&H" & txtRegisterAddress.Text)
        ' The result starts at 0 and USB is not checked, so with no link the image is still
        ' changed and the strip shows Ready.
        Dim result As Integer = 0
        ' The data is reformatted as at least two uppercase hex digits, so "a" is stored as "0A".
        Device(SelectedDeviceIndex).Buffer(address) = CInt("&H" & txtRegisterData.Text).ToString("X2")
        If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then result = i2cWriteRegister(address)
        ' Phase count, device mode and VR mode are recomputed from the image after every single
        ' write, whichever register was written.
        UpdatePhaseCount(SelectedDeviceIndex)
        UpdateDeviceMode(SelectedDeviceIndex)
        UpdateVRMode(SelectedDeviceIndex)
        lblRegisterMap(address).Text = Device(SelectedDeviceIndex).Buffer(address)
        lblRegisterMap(address).BackColor = Color.YellowGreen
        ShowResult(result)
        ' A change of the loops configuration brings the Loop2 rows in or out of the tree.
        If address = Salem.LOOPS_CONFIGURATION.Address And ((GetRegisterValue(SelectedDeviceIndex, Salem.LOOPS_CONFIGURATION) > 7) <> loop2On) Then AddRegTreeNode()
        tssMessage.BackColor = Color.White
    End Sub

    Private Sub btnReadRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegister.Click
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        Dim address As Integer = CInt("&H" & txtRegisterAddress.Text)
        Dim result As Integer = 0
        ' The grid cell is compared with the image before it is overwritten, so YellowGreen marks
        ' only a value the read changed. With no link, the image value is shown as it stands.
        If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then result = I2cReadRegister(address)
        If lblRegisterMap(address).Text <> Device(SelectedDeviceIndex).Buffer(address) Then lblRegisterMap(address).BackColor = Color.YellowGreen
        lblRegisterMap(address).Text = Device(SelectedDeviceIndex).Buffer(address)
        ' The data box takes the value that was read, so a following write starts from it.
        txtRegisterData.Text = Device(SelectedDeviceIndex).Buffer(address)
        ShowResult(result)
        tssMessage.BackColor = Color.White
    End Sub

    Private Sub btnSaveConfigFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveConfigFile.Click
        Dim dlgSaveFile As New SaveFileDialog
        dlgSaveFile.DefaultExt = "txt"
        dlgSaveFile.Filter = "3-Column Config File (*.txt)|*.txt"
        dlgSaveFile.Title = "Save File"
        If recentlyLoadedRegMap <> "" Then dlgSaveFile.FileName = recentlyLoadedRegMap
        If dlgSaveFile.ShowDialog() = DialogResult.OK Then
            ' The grid is copied into the image before saving, so unwritten grid edits are saved
            ' too. Saving itself is done by KatahdinRegisterMapUC.SaveConfigFile.
            For i As Integer = 0 To 255
                Device(SelectedDeviceIndex).Buffer(i) = lblRegisterMap(i).Text
            Next
            KatahdinRegisterMapUC.SaveConfigFile(SelectedDeviceIndex, dlgSaveFile.FileName)
            ' The remembered path is offered first by both the save and the load dialogs.
            recentlyLoadedRegMap = dlgSaveFile.FileName
        End If
        dlgSaveFile.Dispose()
    End Sub

    Private Sub btnLoadConfigFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadConfigFile.Click
        Dim dlgOpenFile As New OpenFileDialog
        dlgOpenFile.DefaultExt = "txt"
        dlgOpenFile.Filter = "3-Column Config File (*.txt)|*.txt|All Files (*.*)|*.*"
        dlgOpenFile.Title = "Open File"
        If recentlyLoadedRegMap <> "" Then dlgOpenFile.FileName = recentlyLoadedRegMap
        If dlgOpenFile.ShowDialog() = DialogResult.OK Then
            ' On a successful load the image no longer matches the chip, so InSync is cleared. It
            ' is set again only if the automatic write below succeeds.
            If KatahdinRegisterMapUC.LoadConfigFile(SelectedDeviceIndex, dlgOpenFile.FileName) Then
                recentlyLoadedRegMap = dlgOpenFile.FileName
                Device(SelectedDeviceIndex).InSync = False
                ' The automatic write needs AutoWrite, online mode and an i2c link together.
                ' Otherwise the file stays in the image only.
                If AutoWrite And OnlineMode And Device(SelectedDeviceIndex).i2cOK = 2 Then
                    Dim result As Integer = i2cWriteBlockRegister(0, 256)
                    Device(SelectedDeviceIndex).InSync = (result = 0)
                    ShowResult(result)
                End If
                ' Cells whose value came in changed from the file are marked YellowGreen.
                ShowChanges()
                AddRegTreeNode()
                ShowSync()
            Else
                MsgBox("Invalid config file.")
            End If
        End If
        dlgOpenFile.Dispose()
    End Sub

    ''' <summary>
    ''' Offers the standard presets of the selected part (menu texts start with the part number).
    ''' </summary>
    Private Sub btnLoadStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadStandard.Click
        ' Only menu items are shown or hidden. With part number IR35204, an item whose text starts
        ' with "IR35204_" is visible and one starting with "IR35203_" is hidden.
        For Each item As ToolStripItem In cmsStandardDesign.Items
            If TypeOf item Is ToolStripMenuItem Then item.Visible = item.Text.StartsWith(Device(SelectedDeviceIndex).PartNumber & "_")
        Next
        ' The menu opens at the button's top-left corner.
        cmsStandardDesign.Show(btnLoadStandard, 0, 0)
    End Sub

    Private Sub tsmIR35201AMD6Plus2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIR35201AMD6Plus2.Click
        ' LoadStandardConfigFile works from standardFile, so every preset handler sets the field
        ' first.
        standardFile = StandardConfigFiles.IR35201_AMD_6PLUS2
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR35201IMVP83Plus2SLine95W_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIR35201IMVP83Plus2SLine95W.Click
        standardFile = StandardConfigFiles.IR35201_IMVP8_3PLUS2_SLINE_95W
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmASP1405IIMVP87Plus1BRIVERIA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmASP1405IIMVP87Plus1BRIVERIA.Click
        standardFile = StandardConfigFiles.ASP1405I_IMVP8_7PLUS1_BRIVERIA
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR35203VR136Plus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIR35203VR136Plus1.Click
        standardFile = StandardConfigFiles.IR35203_VR13_6PLUS1
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR35204IMVP83Plus1Greenlow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIR35204IMVP83Plus1Greenlow.Click
        standardFile = StandardConfigFiles.IR35204_IMVP8_3PLUS1_GREENLOW
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR35204IMVP83Plus1VDDVPP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIR35204IMVP83Plus1VDDVPP.Click
        standardFile = StandardConfigFiles.IR35204_IMVP8_3PLUS1_VDD_VPP
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR35204IMVP8MPOL3Plus1VDDVTT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIR35204IMVP8MPOL3Plus1VDDVTT.Click
        standardFile = StandardConfigFiles.IR35204_IMVP8_MPOL_3PLUS1_VDD_VTT
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR35204PMBUS3Plus1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmIR35204PMBUS3Plus1.Click
        standardFile = StandardConfigFiles.IR35204_PMBUS_3PLUS1
        LoadStandardConfigFile()
    End Sub

    Private Sub btnTreeRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTreeRead.Click
        ' treeViewSelected is set by trvRegister_AfterSelect. Before any register is selected, the
        ' button does nothing.
        If treeViewSelected Then ReadTreeViewReg(trvIndex)
    End Sub

    ''' <summary>
    ''' Reads the register(s) of table row index from the chip when the link is up, and shows the
    ''' field's value from the device image. Iscale (MSB [4:0] + LSB) and the manual and gamer VIDs
    ''' (eight bits + one bit of their LSB register) span two registers.
    ''' </summary>
    Private Sub ReadTreeViewReg(ByVal index As Integer)
        ' Columns of a reg row as used here: 3 is the name, 4 the address, 5 the bit offset
        ' counted from bit 7, and 6 the width.
        Dim address As Integer = CInt(reg(index, 4))
        Dim partner As stRegisterList = Nothing
        Dim hasPartner As Boolean = True
        Select Case reg(index, 3)
            Case "loop_1_iscale_lsb"
                partner = Salem.LOOP_1_ISCALE_MSB
            Case "loop_2_iscale_lsb"
                partner = Salem.LOOP_2_ISCALE_MSB
            Case "loop_1_manual_vid"
                partner = Salem.LOOP_1_MANUAL_VID_LSB
            Case "loop_2_manual_vid"
                partner = Salem.LOOP_2_MANUAL_VID_LSB
            Case "loop_1_gamer_vid"
                partner = Salem.LOOP_1_GAMER_VID_LSB
            Case "loop_2_gamer_vid"
                partner = Salem.LOOP_2_GAMER_VID_LSB
            Case Else
                hasPartner = False
        End Select

        ' The two read results are added, and any nonzero sum is reported as -2.
        If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
            Dim result As Integer = I2cReadRegister(address)
            If hasPartner Then result += I2cReadRegister(partner.Address)
            ShowResult(If(result = 0, 0, -2))
        End If

        Dim value As Integer
        ' The bit string is taken MSB first. For image "2C" it is "00101100", and offset 2 with
        ' width 3 picks "101", which is 5.
        Dim regBits As String = Hex2Bin(Device(SelectedDeviceIndex).Buffer(address))
        If Not hasPartner Then
            value = Bin2Int(regBits.Substring(CInt(reg(index, 5)), CInt(reg(index, 6))))
        ElseIf reg(index, 3).EndsWith("iscale_lsb") Then
            ' MSB bits [4:0] come before the LSB's eight bits, making 13 bits. MSB "03" and LSB
            ' "E8" give 00011 11101000, which is 3 × 256 + 232 = 1000.
            value = Bin2Int(Hex2Bin(Device(SelectedDeviceIndex).Buffer(partner.Address)).Substring(3, 5) & regBits)
        Else
            ' The VID main register gives the top eight bits, and the single bit at the partner's
            ' offset becomes bit 0. Main "80" with that bit set gives 100000001, which is 257.
            value = Bin2Int(regBits & Hex2Bin(Device(SelectedDeviceIndex).Buffer(partner.Address)).Substring(partner.Offset, 1))
        End If
        ' The grid cells of both registers of a pair are refreshed, and each one that changed is
        ' marked.
        For Each addr As Integer In If(hasPartner, {address, partner.Address}, {address})
            If lblRegisterMap(addr).Text <> Device(SelectedDeviceIndex).Buffer(addr) Then
                lblRegisterMap(addr).Text = Device(SelectedDeviceIndex).Buffer(addr)
                lblRegisterMap(addr).BackColor = Color.YellowGreen
            End If
        Next
        ' The value is clamped to the Maximum set when the row was selected. The handler is called
        ' directly because assigning an unchanged value raises no ValueChanged.
        nudTreeValue.Value = Math.Min(value, nudTreeValue.Maximum)
        nudTreeValue_ValueChanged(nudTreeValue, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Sets I gain and Iscale of each loop from its OCP threshold, phase count and loadline, as
    ''' the Meldara map does, and writes the image when the link is up.
    ''' </summary>
    Private Sub btnIscale_Click(sender As System.Object, e As System.EventArgs) Handles btnIscale.Click
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        ' Loop 1's OCP code is scaled by 0.25, while loop 2's is scaled by 2 below. Both loadline
        ' codes are scaled by 0.05 and passed as RDSon, so an OCP code of 400 on loop 1 means 100.
        SetIscale(GetRegisterValue(SelectedDeviceIndex, Salem.LOOP_1_OCP_THR) * 0.25, GetRegisterValue(SelectedDeviceIndex, Salem.LOOP_1_LL_REG) * 0.05,
                  Device(SelectedDeviceIndex).LoopNumber(0).NumberOfPhases, Salem.LOOP_1_I_GAIN, Salem.LOOP_1_ISCALE_MSB, Salem.LOOP_1_ISCALE_LSB)
        If Device(SelectedDeviceIndex).NumberOfLoops = 2 Then
            SetIscale(GetRegisterValue(SelectedDeviceIndex, Salem.LOOP_2_OCP_THR) * 2, GetRegisterValue(SelectedDeviceIndex, Salem.LOOP_2_LL_REG) * 0.05,
                      Device(SelectedDeviceIndex).LoopNumber(1).NumberOfPhases, Salem.LOOP_2_I_GAIN, Salem.LOOP_2_ISCALE_MSB, Salem.LOOP_2_ISCALE_LSB)
        End If
        ' The whole image is written without calling ShowResult and without changing InSync.
        If Device(SelectedDeviceIndex).i2cOK = 2 Then i2cWriteBlockRegister(0, 256)
        tssMessage.BackColor = Color.White
    End Sub

    Private Sub SetIscale(ByVal IoutOcp As Single, ByVal RDSon As Single, ByVal NumberOfPhases As Single, ByVal gainReg As stRegisterList, ByVal msbReg As stRegisterList, ByVal lsbReg As stRegisterList)
        ' Assigning to an Integer rounds the product. An OCP of 100 with 2 phases and RDSon 0.5
        ' gives 100, which is below 120, so iGain is 2 and KiGain is 8.
        Dim Ipeak As Integer = IoutOcp * NumberOfPhases * RDSon
        Dim iGain As Integer
        Dim KiGain As Integer
        If Ipeak < 120 Then
            iGain = 2
            KiGain = 8
        ElseIf Ipeak < 240 Then
            iGain = 1
            KiGain = 4
        Else
            iGain = 0
            KiGain = 2
        End If
        ' With RDSon 0.5 and KiGain 8 this is 1.25 / 4.092 × 2048, about 625.6. For RDSon 0 the
        ' Single division gives no exception, and its result goes unused because of the check
        ' below.
        Dim ISCALE As Single = 1.25 / (1023 * RDSon * 0.001 * KiGain) * 2 ^ 11
        UpdateRegisterValue(gainReg, iGain)
        ' With no loadline (LL_REG 0) there is no Iscale to compute, so its registers stay.
        If RDSon > 0 Then
            ' The 13-bit value is split with its first five bits in the MSB register and the last
            ' eight in the LSB. For 626 that gives MSB 2 and LSB 114, since 2 × 256 + 114 = 626.
            UpdateRegisterValue(msbReg, Bin2Int(Int2Bin(ISCALE, 13).Substring(0, 5), False))
            UpdateRegisterValue(lsbReg, Bin2Int(Int2Bin(ISCALE, 13).Substring(5), False))
        End If
        ' All three cells are marked YellowGreen even when a value stayed the same, such as the
        ' Iscale pair when RDSon is 0.
        For Each r As stRegisterList In {gainReg, msbReg, lsbReg}
            lblRegisterMap(r.Address).Text = Device(SelectedDeviceIndex).Buffer(r.Address)
            lblRegisterMap(r.Address).BackColor = Color.YellowGreen
        Next
    End Sub

    Private Sub cmsHelp_Click(sender As System.Object, e As System.EventArgs) Handles cmsHelp.Click
        ' Show opens the help without blocking, so the register map stays usable while it is open.
        Dim form As New HelpMTP("Common")
        form.Show()
    End Sub

End Class
