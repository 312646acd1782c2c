Partial Public Class BaxterRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The field of row m of the register table (address column in decimal) as a register
    ''' descriptor.
    ''' </summary>
    Private Function RowRegister(ByVal m As Integer) As stRegisterList
        Return New stRegisterList(reg(m, 3), CInt(reg(m, 4)), CInt(reg(m, 5)), CInt(reg(m, 6)))
    End Function

    ''' <summary>
    ''' The MSB part of a 13-bit Iscale row (loop_1/2_iscale_lsb), or Nothing for any other row.
    ''' </summary>
    Private Function IscaleMsb(ByVal m As Integer) As stRegisterList?
        Select Case reg(m, 3)
            Case "loop_1_iscale_lsb"
                Return Baxter.LOOP_1_ISCALE_MSB
            Case "loop_2_iscale_lsb"
                Return Baxter.LOOP_2_ISCALE_MSB
        End Select
        Return Nothing
    End Function

    Private Function LinkUp() As Boolean
        Return UsbOk And (Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk)
    End Function

    Private Function RegionColor(ByVal address As Integer) As Color
        Select Case address
            Case 0 To Baxter.MtpTrimEnd : Return Color.Khaki
            Case Baxter.MtpUserStart To Baxter.MtpUserEnd : Return Color.PeachPuff
            Case Baxter.MtpMfrStart To Baxter.MtpMfrEnd : Return Color.LightBlue
            Case Baxter.MtpReadOnlyStart To Baxter.MtpReadOnlyEnd : Return Color.BurlyWood
            Case Baxter.MtpReadWriteStart To Baxter.MtpReadWriteEnd : Return Color.LightSteelBlue
            Case Baxter.MtpUserReadOnlyStart To Baxter.MtpUserReadOnlyEnd : Return Color.BurlyWood
        End Select
        Return Color.WhiteSmoke
    End Function

    ''' <summary>
    ''' Shows a transfer result: 0 ready, -1 no USB, anything else no answer from the device.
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
    ''' Shows the device image; registers that differ from what was shown turn YellowGreen.
    ''' </summary>
    Private Sub ShowChanges()
        For i As Integer = 0 To 255
            If lblRegisterMap(i).Text = Device(SelectedDeviceIndex).Buffer(i) Then
                lblRegisterMap(i).BackColor = RegionColor(i)
            Else
                lblRegisterMap(i).Text = Device(SelectedDeviceIndex).Buffer(i)
                lblRegisterMap(i).BackColor = Color.YellowGreen
            End If
        Next
    End Sub

    Private Sub ShowRegister(ByVal address As Integer)
        If lblRegisterMap(address).Text <> Device(SelectedDeviceIndex).Buffer(address) Then
            lblRegisterMap(address).Text = Device(SelectedDeviceIndex).Buffer(address)
            lblRegisterMap(address).BackColor = Color.YellowGreen
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the register tree (loop 2 rows follow LOOPS_CONFIGURATION) and shows the selected
    ''' field again.
    ''' </summary>
    Private Sub RefreshTreeNode()
        AddRegTreeNode()
        If treeViewSelected Then ShowTreeValue()
    End Sub

    ''' <summary>
    ''' Reads one register from the chip into the image when the link is up, and shows it. Returns
    ''' the transfer result (0 offline).
    ''' </summary>
    Public Function ReadRegister(ByVal address As Integer) As Integer
        Dim result As Integer = 0
        If LinkUp() Then result = I2cReadRegister(address)
        ShowResult(result)
        ShowRegister(address)
        Return result
    End Function

    ''' <summary>
    ''' Writes one register of the image to the chip when the link is up, and shows it.
    ''' </summary>
    Public Function WriteRegister(ByVal address As Integer) As Integer
        Dim result As Integer = 0
        If LinkUp() Then result = i2cWriteRegister(address)
        ShowResult(result)
        ShowRegister(address)
        UpdatePhaseCount(SelectedDeviceIndex)
        UpdateDeviceMode(SelectedDeviceIndex)
        UpdateVRMode(SelectedDeviceIndex)
        If address = Baxter.LOOPS_CONFIGURATION.Address AndAlso (GetRegisterValue(SelectedDeviceIndex, Baxter.LOOPS_CONFIGURATION) > 7) <> loop2On Then AddRegTreeNode()
        Return result
    End Function

    Private Sub btnReadRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegister.Click
        Dim address As Integer = CInt("&H" & txtRegisterAddress.Text)
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        ReadRegister(address)
        txtRegisterData.Text = Device(SelectedDeviceIndex).Buffer(address)
        tssMessage.BackColor = Color.White
    End Sub

    Private Sub btnWriteRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteRegister.Click
        Dim address As Integer = CInt("&H" & txtRegisterAddress.Text)
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        Device(SelectedDeviceIndex).Buffer(address) = CInt("&H" & txtRegisterData.Text).ToString("X2")
        WriteRegister(address)
        tssMessage.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Reads all 256 registers of the chip into the image: 0 done, -1 no USB, -2 no device.
    ''' </summary>
    Public Function ReadAllRegisters() As Integer
        Dim result As Integer = -1
        If UsbOk Then result = If(LinkUp(), i2cReadAllRegister(), -2)
        Device(SelectedDeviceIndex).InSync = (result = 0 And OnlineMode)
        Return result
    End Function

    ''' <summary>
    ''' Writes all 256 registers of the image to the chip: 0 done, -1 no USB, -2 no device.
    ''' </summary>
    Public Function WriteAllRegisters() As Integer
        Dim result As Integer = -1
        If UsbOk Then result = If(LinkUp(), i2cWriteBlockRegister(0, 256), -2)
        Device(SelectedDeviceIndex).InSync = (result = 0 And OnlineMode)
        Return result
    End Function

    Private Sub btnReadAllRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadAllRegister.Click
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Wait..."
        ShowResult(ReadAllRegisters())
        ShowChanges()
        RefreshTreeNode()
        tssMessage.BackColor = Color.White
        ShowSync()
    End Sub

    Private Sub btnWriteAllRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteAllRegister.Click
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Wait..."
        For i As Integer = 0 To 255
            Device(SelectedDeviceIndex).Buffer(i) = lblRegisterMap(i).Text
        Next
        ShowResult(WriteAllRegisters())
        RefreshTreeNode()
        tssMessage.BackColor = Color.White
        ShowSync()
    End Sub

    Private Sub btnSaveConfigFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveConfigFile.Click
        Dim dlgSaveFile As New SaveFileDialog
        dlgSaveFile.DefaultExt = "txt"
        dlgSaveFile.Filter = "3-Column Config File (*.txt)|*.txt"
        dlgSaveFile.Title = "Save File"
        If recentlyLoadedRegMap <> "" Then dlgSaveFile.FileName = recentlyLoadedRegMap
        If dlgSaveFile.ShowDialog() = DialogResult.OK Then
            KatahdinRegisterMapUC.SaveConfigFile(SelectedDeviceIndex, dlgSaveFile.FileName)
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
            If KatahdinRegisterMapUC.LoadConfigFile(SelectedDeviceIndex, dlgOpenFile.FileName) Then
                recentlyLoadedRegMap = dlgOpenFile.FileName
                Device(SelectedDeviceIndex).InSync = False
                If AutoWrite And OnlineMode Then ShowResult(WriteAllRegisters())
                ShowChanges()
                RefreshTreeNode()
                ShowSync()
            Else
                MsgBox("Invalid config file")
            End If
        End If
        dlgOpenFile.Dispose()
    End Sub

    ''' <summary>
    ''' Value of the selected tree field in the image; an Iscale row joins its MSB (5 bits) and LSB
    ''' (8 bits) into one 13-bit value.
    ''' </summary>
    Private Function TreeValue() As Integer
        Dim msb As stRegisterList? = IscaleMsb(trvIndex)
        If msb.HasValue Then Return GetRegisterValue(SelectedDeviceIndex, msb.Value) * 256 + GetRegisterValue(SelectedDeviceIndex, RowRegister(trvIndex))
        Return GetRegisterValue(SelectedDeviceIndex, RowRegister(trvIndex))
    End Function

    Private Sub ShowTreeValue()
        Dim value As Integer = TreeValue()
        SetValue(nudTreeValue, value)
        ShowTreeDecode(value)
    End Sub

    Private Sub ShowTreeDecode(ByVal value As Integer)
        If IscaleMsb(trvIndex).HasValue Then
            lblValueHex.Text = "x" & Hex(value).PadLeft(4, "0"c)
            txtRegisterDecoder.Text = "x" & Hex(value)
        Else
            lblValueHex.Text = "x" & Hex(value).PadLeft(2, "0"c)
            txtRegisterDecoder.Text = DecodeRegisterValue(Device(SelectedDeviceIndex).Family, reg(trvIndex, 3), value, Nothing)
        End If
    End Sub

    Private Sub trvRegister_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trvRegister.MouseDown
        ' A click on the node already selected still raises AfterSelect and reloads it.
        trvRegister.SelectedNode = Nothing
    End Sub

    Private Sub trvRegister_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvRegister.AfterSelect
        If trvRegister.SelectedNode Is Nothing OrElse trvRegister.SelectedNode.Level = 0 Then Exit Sub
        trvIndex = CInt(regHashTable(trvRegister.SelectedNode.Text))
        treeViewSelected = True
        btnTreeRead.Enabled = True
        btnTreeWrite.Enabled = True
        Dim msb As stRegisterList? = IscaleMsb(trvIndex)
        nudTreeValue.Minimum = 0
        If msb.HasValue Then
            lblRegName.Text = reg(trvIndex, 3).Replace("_lsb", "")
            lblTreeAddress.Text = "x" & Hex(msb.Value.Address) & "[4:0] + x" & Hex(CInt(reg(trvIndex, 4))) & "[7:0]"
            nudTreeValue.Maximum = 8191
        Else
            lblRegName.Text = reg(trvIndex, 3)
            ' Field bits count down from 7: offset 2 and width 3 give [5:3].
            lblTreeAddress.Text = "x" & Hex(CInt(reg(trvIndex, 4))) & " [" & (7 - CInt(reg(trvIndex, 5))).ToString & ":" & (8 - CInt(reg(trvIndex, 5)) - CInt(reg(trvIndex, 6))).ToString & "]"
            nudTreeValue.Maximum = CDec(Math.Pow(2, CInt(reg(trvIndex, 6))) - 1)
        End If
        txtTreeDescription.Text = reg(trvIndex, 7)
        ShowTreeValue()
    End Sub

    Private Sub nudTreeValue_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTreeValue.ValueChanged
        If treeViewSelected Then ShowTreeDecode(CInt(nudTreeValue.Value))
    End Sub

    Private Sub nudTreeValue_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudTreeValue.KeyPress
        ' Enter shows the decode of the typed value.
        If Asc(e.KeyChar) = 13 Then
            If treeViewSelected Then ShowTreeDecode(CInt(nudTreeValue.Value))
            e.Handled = True
        End If
    End Sub

    Private Sub btnTreeRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTreeRead.Click
        If Not treeViewSelected Or tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        Dim msb As stRegisterList? = IscaleMsb(trvIndex)
        If msb.HasValue Then ReadRegister(msb.Value.Address)
        ReadRegister(CInt(reg(trvIndex, 4)))
        ShowTreeValue()
        tssMessage.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Merges the value into the selected field of the image (an Iscale value into its MSB and LSB
    ''' registers), then writes the register(s) to the chip when the link is up.
    ''' </summary>
    Private Sub btnTreeWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTreeWrite.Click
        If Not treeViewSelected Or tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        Dim value As Integer = CInt(nudTreeValue.Value)
        Dim msb As stRegisterList? = IscaleMsb(trvIndex)
        If msb.HasValue Then
            UpdateRegisterValue(msb.Value, value \ 256)
            UpdateRegisterValue(RowRegister(trvIndex), value Mod 256)
            WriteRegister(msb.Value.Address)
        Else
            UpdateRegisterValue(RowRegister(trvIndex), value)
        End If
        WriteRegister(CInt(reg(trvIndex, 4)))
        ShowTreeValue()
        tssMessage.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Sets Igain and the 13-bit Iscale of each loop from its OCP threshold (2 A per code), its
    ''' loadline (loop 1 0.025, loop 2 0.05 mOhm per code) and phase count, then writes the map to
    ''' the chip when the link is up.
    ''' </summary>
    Private Sub btnIscale_Click(sender As System.Object, e As System.EventArgs) Handles btnIscale.Click
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        Dim ocp() As stRegisterList = {Baxter.LOOP_1_OCP_THR, Baxter.LOOP_2_OCP_THR}
        Dim ll() As stRegisterList = {Baxter.LOOP_1_LL_REG, Baxter.LOOP_2_LL_REG}
        Dim llStep() As Single = {0.025, 0.05}
        Dim gain() As stRegisterList = {Baxter.LOOP_1_I_GAIN, Baxter.LOOP_2_I_GAIN}
        Dim iscaleMsbReg() As stRegisterList = {Baxter.LOOP_1_ISCALE_MSB, Baxter.LOOP_2_ISCALE_MSB}
        Dim iscaleLsbReg() As stRegisterList = {Baxter.LOOP_1_ISCALE_LSB, Baxter.LOOP_2_ISCALE_LSB}
        For loopIndex As Integer = 0 To If(GetRegisterValue(SelectedDeviceIndex, Baxter.LOOPS_CONFIGURATION) > 7, 1, 0)
            Dim rdsOn As Single = GetRegisterValue(SelectedDeviceIndex, ll(loopIndex)) * llStep(loopIndex)
            If rdsOn = 0 Then Continue For
            Dim iPeak As Single = GetRegisterValue(SelectedDeviceIndex, ocp(loopIndex)) * 2 * Device(SelectedDeviceIndex).LoopNumber(loopIndex).NumberOfPhases * rdsOn
            ' Igain code 2, 1, 0 is a gain of 8, 4, 2.
            Dim iGain As Integer = If(iPeak < 120, 2, If(iPeak < 240, 1, 0))
            Dim iscale As Integer = Math.Min(8191, CInt(1.25 / (1023 * rdsOn * 0.001 * 2 ^ (iGain + 1)) * 2 ^ 11))
            UpdateRegisterValue(gain(loopIndex), iGain)
            UpdateRegisterValue(iscaleMsbReg(loopIndex), iscale \ 256)
            UpdateRegisterValue(iscaleLsbReg(loopIndex), iscale Mod 256)
        Next
        If LinkUp() Then ShowResult(i2cWriteBlockRegister(0, 256))
        ShowChanges()
        RefreshTreeNode()
        tssMessage.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Reads the register at the address box over SVID (MOUNTAIN users) into the image.
    ''' </summary>
    Private Sub btnSvidRead_Click(sender As System.Object, e As System.EventArgs) Handles btnSvidRead.Click
        Dim address As Integer = CInt("&H" & txtRegisterAddress.Text)
        If UsbOk And tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            If SvidReadRegB() = 0 Then
                ' The data byte is bits 2-7 of reply byte 4 followed by bits 0-1 of byte 5.
                txtRegisterData.Text = Bin2Hex(Int2Bin(FpgaRxData(4), 8).Substring(2, 6) & Int2Bin(FpgaRxData(5), 8).Substring(0, 2))
                Device(SelectedDeviceIndex).Buffer(address) = txtRegisterData.Text
                ShowRegister(address)
                ShowResult(0)
            Else
                tssMessage.Text = "Check USB"
                tssMessage.ForeColor = Color.Red
            End If
            tssMessage.BackColor = Color.White
        End If
    End Sub

End Class
