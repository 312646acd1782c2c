Imports System.IO
''' <summary>
''' Construction of the Meldara register map (grid of the device image and register tree) and the
''' tree and config-file handlers its layout calls for.
''' </summary>
Partial Public Class MeldaraRegisterMapUC

    ''' <summary>
    ''' Builds the 256 register labels first, then picks the register table by the selected device's
    ''' Family ("MeldaraB" or any other value), and only then builds the tree, because
    ''' AddRegTreeNode reads reg and fills regHashTable.
    ''' </summary>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        regHashTable = New Hashtable
        ' Gives 256 slots, indexes 0 to 255, one per register address; AddRegisterMap fills every
        ' slot.
        ReDim lblRegisterMap(255)
        AddRegisterMap()
        If Device(SelectedDeviceIndex).Family = "MeldaraB" Then
            reg = MeldaraBRegisterDesigner.MeldaraBDesignerReg
        Else
            reg = MeldaraRegisterDesigner.MeldaraDesignerReg
        End If
        ' An empty name means the save dialog opens with no default file name until a file has
        ' been saved.
        recentlyLoadedRegMap = ""
        AddRegTreeNode()
    End Sub

    ''' <summary>
    ''' Select Case takes the first matching range, so overlapping ranges resolve in this order; an
    ''' address in no range gets WhiteSmoke, and both read-only ranges share BurlyWood.
    ''' </summary>
    Private Function RegionColor(ByVal address As Integer) As Color
        Select Case address
            Case 0 To Meldara.MtpTrimEnd
                Return Color.Khaki
            Case Meldara.MtpUserStart To Meldara.MtpUserEnd
                Return Color.PeachPuff
            Case Meldara.MtpMfrStart To Meldara.MtpMfrEnd
                Return Color.LightBlue
            Case Meldara.MtpReadOnlyStart To Meldara.MtpReadOnlyEnd
                Return Color.BurlyWood
            Case Meldara.MtpReadWriteStart To Meldara.MtpReadWriteEnd
                Return Color.LightSteelBlue
            Case Meldara.MtpUserReadOnlyStart To Meldara.MtpUserReadOnlyEnd
                Return Color.BurlyWood
        End Select
        Return Color.WhiteSmoke
    End Function

    ''' <summary>
    ''' Reloads every label from Buffer and resets its region colour, which also clears any
    ''' YellowGreen change highlights.
    ''' </summary>
    Public Sub RefreshRegMap()
        For i As Integer = 0 To 255
            lblRegisterMap(i).Text = Device(SelectedDeviceIndex).Buffer(i)
            lblRegisterMap(i).BackColor = RegionColor(i)
        Next
    End Sub

    ''' <summary>
    ''' The first loop draws the column headers 0 to F and the row headers 0x to Fx. The second
    ''' draws the 16 by 16 grid, where the cell in row i and column j is address i*16+j; row 3,
    ''' column 10 is address 58 (0x3A). Cells step 29 by 19 but are 30 by 20 in unscaled units, so
    ''' neighbouring borders overlap.
    ''' </summary>
    Private Sub AddRegisterMap()
        For i = 0 To 15
            Dim lblVertAddress = New Label
            lblVertAddress.AutoSize = False
            lblVertAddress.BorderStyle = BorderStyle.FixedSingle
            lblVertAddress.Font = New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            lblVertAddress.Location = New Point(CInt((236 + 29 * i) * Xscale), CInt(4 * Yscale))
            lblVertAddress.Size = New Size(CInt(30 * Xscale), CInt(20 * Yscale))
            lblVertAddress.Text = Hex(i)
            lblVertAddress.TextAlign = ContentAlignment.BottomCenter
            Controls.Add(lblVertAddress)

            Dim lblHorAddress = New Label
            lblHorAddress.AutoSize = False
            lblHorAddress.BorderStyle = BorderStyle.FixedSingle
            lblHorAddress.Font = New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            lblHorAddress.Location = New Point(CInt(205 * Xscale), CInt((26 + 19 * i) * Yscale))
            lblHorAddress.Size = New Size(CInt(30 * Xscale), CInt(20 * Yscale))
            lblHorAddress.Text = Hex(i) & "x"
            lblHorAddress.TextAlign = ContentAlignment.MiddleRight
            Controls.Add(lblHorAddress)
        Next
        For i = 0 To 15
            For j = 0 To 15
                Dim lblComponentTemp = New Label
                lblComponentTemp.AutoSize = False
                lblComponentTemp.BorderStyle = BorderStyle.FixedSingle
                lblComponentTemp.Font = New Font("Courier New", 11, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                lblComponentTemp.Location = New Point(CInt((236 + 29 * j) * Xscale), CInt((26 + 19 * i) * Yscale))
                lblComponentTemp.Size = New Size(CInt(30 * Xscale), CInt(20 * Yscale))
                lblComponentTemp.Text = Device(SelectedDeviceIndex).Buffer((i * 16) + j)
                lblComponentTemp.BackColor = RegionColor((i * 16) + j)
                lblComponentTemp.ContextMenuStrip = ContextMenuStrip1
                lblComponentTemp.Name = "lblRegisterMap" & ((i * 16) + j).ToString()
                ' The address stored here is what RegisterMap_Click reads back to fill the address
                ' box.
                lblComponentTemp.Tag = (i * 16) + j
                lblComponentTemp.TextAlign = ContentAlignment.MiddleCenter
                AddHandler lblComponentTemp.Click, AddressOf RegisterMap_Click
                ToolTip1.SetToolTip(lblComponentTemp, "Right click mouse to display MTP details")
                lblRegisterMap((i * 16) + j) = lblComponentTemp
                Controls.Add(lblComponentTemp)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Late-bound: sender is expected to be one of the grid labels, and its Tag is shown in hex
    ''' through an 8-bit binary string.
    ''' </summary>
    Private Sub RegisterMap_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        txtRegisterData.Text = sender.Text
        txtRegisterAddress.Text = Bin2Hex(Int2Bin(sender.tag, 8))
    End Sub

    Private Sub chkExpandAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExpandAll.CheckedChanged
        If chkExpandAll.Checked = True Then
            trvRegister.ExpandAll()
        Else
            trvRegister.CollapseAll()
        End If
    End Sub

    Private Sub trvRegister_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trvRegister.MouseDown
        ' A click on the node already selected still raises AfterSelect and reloads it.
        trvRegister.SelectedNode = Nothing
    End Sub

    ''' <summary>
    ''' Level 0 nodes are group headings and are ignored. The row is found by node text, so register
    ''' names must be unique, and regHashTable.Add in AddRegTreeNode rejects duplicates. reg columns
    ''' used: 3 name, 4 address, 5 start, 6 length, 7 description.
    ''' </summary>
    Private Sub trvRegister_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvRegister.AfterSelect
        If trvRegister.SelectedNode Is Nothing OrElse trvRegister.SelectedNode.Level = 0 Then Exit Sub
        trvIndex = CInt(regHashTable(trvRegister.SelectedNode.Text))
        btnTreeRead.Enabled = True
        btnTreeWrite.Enabled = True
        treeViewSelected = True
        lblRegName.Text = reg(trvIndex, 3)
        Select Case reg(trvIndex, 3)
            Case "loop_1_iscale_lsb", "loop_2_iscale_lsb"
                ' MSB [4:0] and LSB [7:0] make one 13-bit value.
                lblRegName.Text = reg(trvIndex, 3).Replace("_lsb", "")
                nudTreeValue.Maximum = 8191
            Case "loop_1_manual_vid", "loop_2_manual_vid"
                ' Eight bits here and one in the LSB register.
                nudTreeValue.Maximum = 511
            Case Else
                ' A field of length 3 gets Maximum 7.
                nudTreeValue.Maximum = CDec(Math.Pow(2, CInt(reg(trvIndex, 6))) - 1)
        End Select
        nudTreeValue.Minimum = 0
        txtTreeDescription.Text = reg(trvIndex, 7)
        ' This must follow the Maximum assignment, because ReadTreeViewReg clamps the value to it.
        ReadTreeViewReg(trvIndex)
        ' The address, hex and decoder labels are filled as for Enter in the value box.
        nudTreeValue_KeyPress(nudTreeValue, New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>
    ''' Uses trvIndex from the last tree selection; this button is enabled only after a selection
    ''' has been made.
    ''' </summary>
    Private Sub btnTreeRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTreeRead.Click
        ReadTreeViewReg(trvIndex)
        nudTreeValue_KeyPress(nudTreeValue, New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>
    ''' Reads the register(s) of table row index from the chip when the link is up, and shows the
    ''' field's value from the device image.
    ''' </summary>
    Private Sub ReadTreeViewReg(ByVal index As Integer)
        Dim address As Integer = CInt(reg(index, 4))
        Dim partner As stRegisterList = Nothing
        ' Split fields span two registers: ISCALE is chosen by its LSB row and MANUAL_VID by its
        ' upper-bits row.
        Dim hasPartner As Boolean = True
        Select Case reg(index, 3)
            Case "loop_1_iscale_lsb"
                partner = Meldara.LOOP_1_ISCALE_MSB
            Case "loop_2_iscale_lsb"
                partner = Meldara.LOOP_2_ISCALE_MSB
            Case "loop_1_manual_vid"
                partner = Meldara.LOOP_1_MANUAL_VID_LSB
            Case "loop_2_manual_vid"
                partner = Meldara.LOOP_2_MANUAL_VID_LSB
            Case Else
                hasPartner = False
        End Select

        ' Return codes are summed, so a failure in either read shows the error. Without a link the
        ' value comes from Buffer as it stands.
        If Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then
            Dim i2cReply As Integer = I2cReadRegister(address)
            If hasPartner Then i2cReply += I2cReadRegister(partner.Address)
            If i2cReply = 0 Then
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
            Else
                tssMessage.Text = "Check USB and i2c connection/address"
                tssMessage.ForeColor = Color.Red
            End If
        End If

        Dim value As Integer
        Dim regBits As String = Hex2Bin(Device(SelectedDeviceIndex).Buffer(address))
        If Not hasPartner Then
            ' Column 5 is the start index counted from the left of the binary string, and column 6
            ' is the length.
            value = Bin2Int(regBits.Substring(CInt(reg(index, 5)), CInt(reg(index, 6))))
        ElseIf reg(index, 3).EndsWith("iscale_lsb") Then
            ' Characters 3 to 7 of the MSB register (bits [4:0]) come before the 8 LSB bits,
            ' giving 13 bits; MSB bits "00001" with LSB "00000011" give 259.
            value = Bin2Int(Hex2Bin(Device(SelectedDeviceIndex).Buffer(partner.Address)).Substring(3, 5) & regBits)
        Else
            ' This register supplies the upper 8 bits, and the single character at partner.Offset
            ' in the LSB register is appended as bit 0; 0xD2 with that bit set gives 421.
            value = Bin2Int(regBits & Hex2Bin(Device(SelectedDeviceIndex).Buffer(partner.Address)).Substring(partner.Offset, 1))
        End If
        ' Only labels whose text differs from Buffer are updated and highlighted, so unchanged
        ' registers keep their region colour.
        For Each addr As Integer In If(hasPartner, {address, partner.Address}, {address})
            If lblRegisterMap(addr).Text <> Device(SelectedDeviceIndex).Buffer(addr) Then
                lblRegisterMap(addr).Text = Device(SelectedDeviceIndex).Buffer(addr)
                lblRegisterMap(addr).BackColor = Color.YellowGreen
            End If
        Next
        ' NumericUpDown rejects a Value above Maximum, so the value is capped here.
        nudTreeValue.Value = Math.Min(value, nudTreeValue.Maximum)
    End Sub

    ''' <summary>
    ''' The loader is chosen by Family the same way the register table is chosen in the constructor.
    ''' </summary>
    Private Sub btnLoadConfigFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadConfigFile.Click
        If Device(SelectedDeviceIndex).Family = "MeldaraB" Then
            LoadConfigFileB()
        Else
            LoadConfigFile()
        End If
    End Sub

    Private Sub btnSaveConfigFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveConfigFile.Click
        Dim dlgSaveFile As New SaveFileDialog
        dlgSaveFile.DefaultExt = "txt"
        dlgSaveFile.Filter = "3-Column Config File (*.txt)|*.txt"
        dlgSaveFile.Title = "Save File"
        If recentlyLoadedRegMap <> "" Then dlgSaveFile.FileName = recentlyLoadedRegMap
        If dlgSaveFile.ShowDialog() = DialogResult.OK Then
            ' The screen labels are copied into Buffer before saving, so the file holds what is
            ' shown, including edits not yet written to the device.
            For i As Integer = 0 To 255
                Device(SelectedDeviceIndex).Buffer(i) = lblRegisterMap(i).Text
            Next
            KatahdinRegisterMapUC.SaveConfigFile(SelectedDeviceIndex, dlgSaveFile.FileName)
            ' Remembered so that the next save dialog proposes the same file.
            recentlyLoadedRegMap = dlgSaveFile.FileName
        End If
        ' Disposed whether the dialog was confirmed or cancelled.
        dlgSaveFile.Dispose()
    End Sub

End Class
