' Builds the on-screen register map and the register tree for the device chosen by
' SelectedDeviceIndex. AddRegisterMap lays out a 16×16 grid of labels showing that device's
' buffer, then two extra rows of read-only labels, and colours each map cell by address range. It
' stores the cells in lblRegisterMap and lblMuxedReadOnly, which must hold at least 256 and 32
' entries. Clicking a map cell runs RegisterMap_Click, which copies the cell's text and address
' into the edit boxes. AddRegTreeNode rebuilds trvRegister from the reg table and refills
' regHashTable, which maps each register name to its row in reg.
Imports ElviNex.SalemRegisterList

Partial Public Class SalemRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Every position and size is a base pixel value multiplied by Xscale or Yscale. Columns sit 29
    ''' apart but are 30 wide, so neighbouring borders overlap by one pixel. For example, column j=2
    ''' starts at x=(236+58)*Xscale=294*Xscale.
    ''' </summary>
    Private Sub AddRegisterMap()
        Dim strToolTipText As String = Nothing

        ' Each pass adds one column header and one row header. For i=10, the column header reads
        ' "A" at x=526, and the row header reads "Ax" at x=205, y=216.
        For i = 0 To 15
            Dim lblVertAddress = New Label
            lblVertAddress.AutoSize = False
            lblVertAddress.Anchor = AnchorStyles.None
            lblVertAddress.BorderStyle = BorderStyle.FixedSingle
            lblVertAddress.Font = New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            lblVertAddress.ForeColor = Color.Black
            lblVertAddress.Location = New Point(CInt((236 + 29 * i) * Xscale), CInt(4 * Yscale))
            lblVertAddress.Size = New Size(CInt(30 * Xscale), CInt(20 * Yscale))
            lblVertAddress.Text = Hex(i)
            lblVertAddress.TextAlign = ContentAlignment.BottomCenter
            Controls.Add(lblVertAddress)

            Dim lblHorAddress = New Label
            lblHorAddress.AutoSize = False
            lblHorAddress.Anchor = AnchorStyles.None
            lblHorAddress.BorderStyle = BorderStyle.FixedSingle
            lblHorAddress.Font = New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            lblHorAddress.ForeColor = Color.Black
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
                lblComponentTemp.Anchor = AnchorStyles.None
                lblComponentTemp.BorderStyle = BorderStyle.FixedSingle
                lblComponentTemp.Font = New Font("Courier New", 11, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                lblComponentTemp.ForeColor = Color.Black
                ' The cell's position in the grid gives its address, row*16+column. Row 3, column
                ' 5 is index 53 (0x35).
                lblComponentTemp.Location = New Point(CInt((236 + 29 * j) * Xscale), CInt((26 + 19 * i) * Yscale))
                lblComponentTemp.Size = New Size(CInt(30 * Xscale), CInt(20 * Yscale))
                lblComponentTemp.Text = Device(SelectedDeviceIndex).Buffer((i * 16) + j)
                lblRegisterMap((i * 16) + j) = lblComponentTemp
                lblComponentTemp.ContextMenuStrip = ContextMenuStrip1
                lblComponentTemp.Name = "lblRegisterMap" & ((i * 16) + j).ToString()
                AddHandler lblComponentTemp.Click, AddressOf RegisterMap_Click
                ' strToolTipText is still Nothing here. The tooltip set in the colouring loop
                ' below replaces it.
                ToolTip1.SetToolTip(lblComponentTemp, strToolTipText)
                ' The integer address in Tag is what RegisterMap_Click turns back into the address
                ' text.
                lblComponentTemp.Tag = (i * 16) + j
                lblComponentTemp.TextAlign = ContentAlignment.MiddleCenter
                Controls.Add(lblComponentTemp)
            Next
        Next

        ' The main grid ends at y=26+19*16=330, so these two extra rows start at 352 and leave a
        ' gap. Their headers reuse the labels "0x" and "1x".
        For i = 0 To 1
            Dim lblHorAddress = New Label
            lblHorAddress.AutoSize = False
            lblHorAddress.Anchor = AnchorStyles.None
            lblHorAddress.BorderStyle = BorderStyle.FixedSingle
            lblHorAddress.Font = New Font("Arial", 11, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
            lblHorAddress.ForeColor = Color.Black
            lblHorAddress.Location = New Point(CInt(205 * Xscale), CInt((352 + 19 * i) * Yscale))
            lblHorAddress.Size = New Size(CInt(30 * Xscale), CInt(20 * Yscale))
            lblHorAddress.Text = Hex(i) & "x"
            lblHorAddress.TextAlign = ContentAlignment.MiddleRight
            Controls.Add(lblHorAddress)
        Next
        ' These 32 labels get tags 0 to 31, start at "00" and are kept in lblMuxedReadOnly. Unlike
        ' the main cells, they have no click handler and no context menu.
        For i = 0 To 1
            For j = 0 To 15
                Dim lblComponentTemp_ReadOnly = New Label
                lblComponentTemp_ReadOnly.AutoSize = False
                lblComponentTemp_ReadOnly.Anchor = AnchorStyles.None
                lblComponentTemp_ReadOnly.BorderStyle = BorderStyle.FixedSingle
                lblComponentTemp_ReadOnly.Font = New Font("Courier New", 11, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                lblComponentTemp_ReadOnly.ForeColor = Color.Black
                lblComponentTemp_ReadOnly.Location = New Point(CInt((236 + 29 * j) * Xscale), CInt((352 + 19 * i) * Yscale))
                lblComponentTemp_ReadOnly.Size = New Size(CInt(30 * Xscale), CInt(20 * Yscale))
                lblComponentTemp_ReadOnly.Tag = i * 16 + j
                lblComponentTemp_ReadOnly.Text = "00"
                lblComponentTemp_ReadOnly.BackColor = Color.BurlyWood
                lblMuxedReadOnly((i * 16) + j) = lblComponentTemp_ReadOnly
                lblComponentTemp_ReadOnly.Name = "lblMuxedRO" & ((i * 16) + j).ToString()
                lblMuxedReadOnly((i * 16) + j).Text = lblComponentTemp_ReadOnly.Text
                lblComponentTemp_ReadOnly.TextAlign = ContentAlignment.MiddleCenter
                Controls.Add(lblComponentTemp_ReadOnly)
            Next
        Next
        'Assign back color
        For i = 0 To 255
            ToolTip1.SetToolTip(lblRegisterMap(i), "Right click mouse to display MTP details")
            ' WhiteSmoke stays only on addresses outside every listed range. Select Case uses the
            ' first range that matches, so if two ranges overlap, the earlier colour wins.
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
        Next

    End Sub

    ''' <summary>
    ''' sender is used late-bound, so any control with Text and Tag properties works. Tag is turned
    ''' into an 8-digit binary string by Int2Bin, and Bin2Hex gives the address text.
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

    Public Sub AddRegTreeNode()
        Dim groupCounter As Integer = 0

        ' A LOOPS_CONFIGURATION value above 7 sets loop2On, which lets the Loop2 rows of reg into
        ' the tree.
        If GetRegisterValue(SelectedDeviceIndex, Salem.LOOPS_CONFIGURATION) > 7 Then
            'Is 2nd loop ON?
            loop2On = True
        Else
            loop2On = False
        End If

        'Clear existing treenodes
        trvRegister.Nodes.Clear()
        'Begin trvRegister update
        trvRegister.BeginUpdate()
        ' Row 0 of reg always becomes the first group and its first register, without the
        ' Common/Loop2 filter. Column 1 holds the group name and column 2 the register name.
        trvRegister.Nodes.Add(New TreeNode(reg(0, 1))) 'Add root node
        trvRegister.Nodes(groupCounter).Nodes.Add(reg(0, 2)) 'Add first node to root
        'Save to hash table as name, number of register
        regHashTable.Clear()
        regHashTable.Add(reg(0, 2), 0)
        ' reg.Length counts every element, so dividing by 8 gives the row count for an 8-column
        ' table. For example, 40 rows give 320 elements, and the loop runs over rows 1 to 39.
        For regCount As Integer = 1 To reg.Length / 8 - 1
            If reg(regCount, 0) = "Common" Or _
                (reg(regCount, 0) = "Loop2" And loop2On = True) Then
                ' The group name is compared with the row just above, even if that row was
                ' filtered out. groupCounter indexes top-level nodes, so each group's rows must be
                ' contiguous in reg.
                If reg(regCount, 1) <> reg(regCount - 1, 1) Then
                    'group changed
                    groupCounter += 1
                    trvRegister.Nodes.Add(reg(regCount, 1))
                End If
                'add node to current group
                trvRegister.Nodes(groupCounter).Nodes.Add(reg(regCount, 2))
                'Save to hash table as name, number of register
                regHashTable.Add(reg(regCount, 2), regCount)
            End If
        Next

        ' BeginUpdate/EndUpdate hold off repainting until the whole tree is built.
        trvRegister.EndUpdate()

    End Sub

End Class
