' Shows a device's 256-entry register buffer as a 16×16 grid of hex-addressed labels, with a
' further 32-label grid below it for muxed read-only values, and builds a tree view of named
' register fields. AddRegisterMap creates and stores the labels in lblRegisterMap and
' lblMuxedReadOnly, so it must run before RefreshRegMap, which only rewrites their text and
' colours from the selected Device. Both colour the labels by register region using the Baxter
' range constants. Clicking a grid cell copies its value and its address (kept in Tag) into the
' edit boxes, and AddRegTreeNode fills trvRegister and regHashTable from the reg table.
Partial Public Class BaxterRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    Sub RefreshRegMap()
        Dim n As Integer

        ' The label index is the register address, so label n always shows Buffer(n).
        For n = 0 To 255
            lblRegisterMap(n).Text = Device(SelectedDeviceIndex).Buffer(n)
        Next

        For n = 0 To 31
            lblMuxedReadOnly(n).Text = Device(SelectedDeviceIndex).MuxedReadOnly(n)
        Next

        ' Every label is first reset to WhiteSmoke, so an address outside all ranges below loses
        ' any colour left from an earlier refresh. Select Case takes only the first matching
        ' range, so where ranges overlap the earlier Case wins.
        For n = 0 To 255
            lblRegisterMap(n).BackColor = Color.WhiteSmoke
            Select Case n
                'Trim Regs
                Case 0 To Baxter.mtpTrimEnd : lblRegisterMap(n).BackColor = Color.Khaki

                'User Regs
                Case Baxter.mtpUserStart To Baxter.mtpUserEnd : lblRegisterMap(n).BackColor = Color.PeachPuff

                ' Manf SPACE REGISTERS
                Case Baxter.mtpMfrStart To Baxter.mtpMfrEnd : lblRegisterMap(n).BackColor = Color.LightBlue

                'MTP Read only
                Case Baxter.mtpReadOnlyStart To Baxter.mtpReadOnlyEnd : lblRegisterMap(n).BackColor = Color.BurlyWood

                ' MTP W Regs
                Case Baxter.mtpReadWriteStart To Baxter.mtpReadWriteEnd : lblRegisterMap(n).BackColor = Color.LightSteelBlue

                'MTP user read only
                Case Baxter.mtpUserReadOnlyStart To Baxter.mtpUserReadOnlyEnd : lblRegisterMap(n).BackColor = Color.BurlyWood
            End Select
        Next

        ' Muxed read-only values all share one colour and are not split into regions.
        For n = 0 To 31
            lblMuxedReadOnly(n).BackColor = Color.BurlyWood
        Next
    End Sub

    Private Sub RegisterMap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This handler only ever clears InSync. When USB, I2C/PMBus and online mode all hold, the
        ' flag keeps whatever value it already had, and the status strip simply reflects it.
        If UsbOk Then
            If (Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk) And OnlineMode Then

            Else
                Device(SelectedDeviceIndex).InSync = False
            End If
        Else
            Device(SelectedDeviceIndex).InSync = False
        End If
        If Device(SelectedDeviceIndex).InSync Then
            tssSync.BackColor = Color.YellowGreen
            tssSync.Text = "In Sync"
        Else
            tssSync.BackColor = Color.Yellow
            tssSync.Text = "Off Sync"
        End If


    End Sub

    ''' <summary>
    ''' Layout uses a 29-unit column pitch and a 19-unit row pitch for 30×20 labels, so neighbouring
    ''' borders overlap by one unit and read as a single grid line. Every coordinate and size is
    ''' multiplied by Xscale and Yscale.
    ''' </summary>
    Private Sub AddRegisterMap()
        Dim New_Label As Label
        Dim clm, rw As Integer
        Dim rTag As String

        'Create the Register Columns - 0 to F
        For clm = 0 To 15
            New_Label = New Label
            With New_Label
                .AutoSize = False
                .Anchor = AnchorStyles.None
                .BorderStyle = BorderStyle.FixedSingle
                .Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, _
                             System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                .ForeColor = System.Drawing.Color.Black
                ' Example: column 10 sits at x = (236 + 290) × Xscale = 526 × Xscale and is headed
                ' "A".
                .Location = New Point((236 + 29 * clm) * Xscale, 4 * Yscale)
                .Size = New Size(30 * Xscale, 20 * Yscale)
                .Text = Hex(clm)
                .TextAlign = ContentAlignment.BottomCenter
            End With
            Me.Controls.Add(New_Label)
        Next

        'Create the Register Rows - 0 to F
        For rw = 0 To 15
            New_Label = New Label
            With New_Label
                .AutoSize = False
                .Anchor = AnchorStyles.None
                .BorderStyle = BorderStyle.FixedSingle
                .Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, _
                             System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                .ForeColor = System.Drawing.Color.Black
                ' Row headers sit in a fixed column at x = 205, just left of the first data column
                ' at 236.
                .Location = New Point(205 * Xscale, (26 + 19 * rw) * Yscale)
                .Size = New Size(30 * Xscale, 20 * Yscale)
                .Text = Hex(rw) & "x"
                .TextAlign = ContentAlignment.MiddleRight
            End With
            Me.Controls.Add(New_Label)
        Next

        'Create the Register Labels (between 0 to F)
        For rw = 0 To 15
            For clm = 0 To 15
                New_Label = New Label
                With New_Label
                    .AutoSize = False
                    .Anchor = AnchorStyles.None
                    .BorderStyle = BorderStyle.FixedSingle
                    .Font = New System.Drawing.Font("Courier New", 11.0!, System.Drawing.FontStyle.Regular, _
                                 System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    .ForeColor = System.Drawing.Color.Black
                    .Location = New Point((236 + 29 * clm) * Xscale, (26 + 19 * rw) * Yscale)
                    .Size = New Size(30 * Xscale, 20 * Yscale)
                    ' Cell address = row × 16 + column; for example, row 3, column 5 gives 53 (hex
                    ' 35). That value indexes both the buffer and lblRegisterMap and is also
                    ' stored in Tag for the click handler.
                    .Text = Device(SelectedDeviceIndex).Buffer((rw * 16 + clm))
                    lblRegisterMap(rw * 16 + clm) = New_Label
                    .ContextMenuStrip = ContextMenuStrip1
                    .Name = "lblRegisterMap" & (rw * 16 + clm).ToString
                    ' Only main-grid cells get the click handler and context menu; the muxed
                    ' labels created below get neither.
                    AddHandler .Click, AddressOf Me.RegisterMap_Click
                    rTag = ""
                    ' This empty tooltip is replaced by the right-click hint in the colouring loop
                    ' at the end of this method.
                    ToolTip1.SetToolTip(New_Label, rTag)
                    .Tag = rw * 16 + clm
                    .TextAlign = ContentAlignment.MiddleCenter
                End With
                Me.Controls.Add(New_Label)
            Next
        Next

        'Create the Muxed RO Register Rows - 0 to 1
        For rw = 0 To 1
            New_Label = New Label
            With New_Label
                .AutoSize = False
                .Anchor = AnchorStyles.None
                .BorderStyle = BorderStyle.FixedSingle
                .Font = New System.Drawing.Font("Arial", 11.0!, System.Drawing.FontStyle.Bold, _
                             System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                .ForeColor = System.Drawing.Color.Black
                ' The main grid's last row ends at 26 + 19 × 15 + 20 = 331, so starting the muxed
                ' rows at 352 leaves a visible gap between the two grids.
                .Location = New Point(205 * Xscale, (352 + 19 * rw) * Yscale)
                .Size = New Size(30 * Xscale, 20 * Yscale)
                .Text = Hex(rw) & "x"
                .TextAlign = ContentAlignment.MiddleRight
            End With
            Me.Controls.Add(New_Label)
        Next

        For rw = 0 To 1
            For clm = 0 To 15
                New_Label = New Label
                With New_Label
                    .AutoSize = False
                    .Anchor = AnchorStyles.None
                    .BorderStyle = BorderStyle.FixedSingle
                    .Font = New System.Drawing.Font("Courier New", 11.0!, System.Drawing.FontStyle.Regular, _
                                 System.Drawing.GraphicsUnit.Point, CType(0, Byte))
                    .ForeColor = System.Drawing.Color.Black
                    .Location = New Point((236 + 29 * clm) * Xscale, (352 + 19 * rw) * Yscale)
                    .Size = New Size(30 * Xscale, 20 * Yscale)
                    .Tag = rw * 16 + clm
                    .Text = "00"
                    .BackColor = System.Drawing.Color.BurlyWood
                    lblMuxedReadOnly(rw * 16 + clm) = New_Label
                    .Name = "lblMuxedRO" & (rw * 16 + clm).ToString
                    lblMuxedReadOnly(rw * 16 + clm).Text = .Text
                    .TextAlign = ContentAlignment.MiddleCenter
                End With
                Me.Controls.Add(New_Label)
            Next
        Next

        ' This repeats RefreshRegMap's region colouring so the grid is coloured as soon as it is
        ' built, without a separate refresh.
        For rw = 0 To 255
            ToolTip1.SetToolTip(lblRegisterMap(rw), "Right click mouse to display MTP details")
            lblRegisterMap(rw).BackColor = Color.WhiteSmoke
            Select Case rw
                'Trim Regs
                Case 0 To Baxter.mtpTrimEnd : lblRegisterMap(rw).BackColor = Color.Khaki

                'User Regs
                Case Baxter.mtpUserStart To Baxter.mtpUserEnd : lblRegisterMap(rw).BackColor = Color.PeachPuff

                ' Manf SPACE REGISTERS
                Case Baxter.mtpMfrStart To Baxter.mtpMfrEnd : lblRegisterMap(rw).BackColor = Color.LightBlue

                'MTP Read only
                Case Baxter.mtpReadOnlyStart To Baxter.mtpReadOnlyEnd : lblRegisterMap(rw).BackColor = Color.BurlyWood

                ' MTP W Regs
                Case Baxter.mtpReadWriteStart To Baxter.mtpReadWriteEnd : lblRegisterMap(rw).BackColor = Color.LightSteelBlue

                'MTP user read only
                Case Baxter.mtpUserReadOnlyStart To Baxter.mtpUserReadOnlyEnd : lblRegisterMap(rw).BackColor = Color.BurlyWood
            End Select
        Next
    End Sub

    ''' <summary>
    ''' sender is late-bound as Object, so reading .Text and .tag depends on Option Strict being
    ''' off. The address is passed as an 8-bit-wide value through Int2Bin and then Bin2Hex before it
    ''' is shown.
    ''' </summary>
    Private Sub RegisterMap_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim han As String
        Dim lad As Integer

        txtRegisterData.Text = sender.Text
        lad = sender.tag

        han = Int2Bin(lad, 8)
        txtRegisterAddress.Text = Bin2Hex(han)
    End Sub

    Private Sub chkExpandAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkExpandAll.CheckedChanged
        If chkExpandAll.Checked Then
            trvRegister.ExpandAll()
        Else
            trvRegister.CollapseAll()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch each time, so a change to the loops configuration only shows
    ''' after this runs again.
    ''' </summary>
    Sub AddRegTreeNode()
        Dim g As Integer = 0
        Dim part As String

        ' A configuration value above 7 counts as loop 2 on; for example, 8 turns it on and 7
        ' leaves it off.
        If GetRegisterValue(SelectedDeviceIndex, Baxter.LOOPS_CONFIGURATION) > 7 Then 'Loop 2 is on
            loop2On = True
        Else
            loop2On = False
        End If
        trvRegister.Nodes.Clear()
        trvRegister.BeginUpdate()
        ' Row 0 of reg always becomes the first heading and its first child, with no loop or part
        ' filtering.
        trvRegister.Nodes.Add(New TreeNode(reg(0, 1)))
        trvRegister.Nodes(g).Nodes.Add(reg(0, 2))
        regHashTable.Clear()
        regHashTable.Add(reg(0, 2), 0) 'adds register address to the hashtable

        ' reg.Length counts every element of the two-dimensional array, so dividing by 8 gives the
        ' number of rows when reg has 8 columns.
        For m As Integer = 1 To reg.Length / 8 - 1
            If reg(m, 0) = "Common" Or (reg(m, 0) = "Loop2" And loop2On) Then 'skip if loop2 is off
                ' For the three part numbers listed on the next line, rows under this heading are
                ' dropped from both the tree and the hashtable.
                If reg(m, 1) = "External Clock Sync" Then
                    part = Device(SelectedDeviceIndex).PartNumber
                    If part = "IR3580" OrElse part = "IR3581" OrElse part = "IR3584" Then
                        Continue For 'skip the irrelevant registers
                    End If
                End If

                ' A new top-level node starts whenever column 1 changes from the previous row, so
                ' rows sharing a heading must be contiguous in reg. g tracks the index of the
                ' newest heading.
                If reg(m, 1) <> reg(m - 1, 1) Then 'make sub heading
                    g = g + 1
                    trvRegister.Nodes.Add(reg(m, 1))
                End If
                trvRegister.Nodes(g).Nodes.Add(reg(m, 2)) 'add bit to sub heading
                ' Hashtable.Add throws on a key it already holds, so every column-2 name that
                ' reaches this line must be unique, including the row 0 name added above.
                regHashTable.Add(reg(m, 2), (m)) 'adds register address and index for reg to the hashtable
            End If
        Next

        ' EndUpdate pairs with BeginUpdate, which held off repainting while the nodes were added.
        trvRegister.EndUpdate()
    End Sub

End Class
