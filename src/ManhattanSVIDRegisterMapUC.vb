Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Full register map of the ManhattanSVID family (IR38163/65, IR38263/65, IR38363/65): a tree of
''' the register fields of the family's register table (group, category, name, field, hex address,
''' offset, width, help), a 16 x 16 view of the 256-byte image coloured by MTP area, field and byte
''' read/write, Read All / Write All, and load/save of a config file in the 3-column, ATE (CRC32) and
''' Intel HEX formats of ManhattanSVIDRegMapNonPMBusUC. The image is Device(SelectedDeviceIndex).Buffer;
''' offline only the image changes, online the chip is read and written through UsbCommandModule.
''' ManhattanSVIDR1RegisterMapUC and ManhattanRegisterMapUC are the same map with their own table
''' and layout.
''' </summary>
Public Class ManhattanSVIDRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' The MTP areas of a family's image, the registers a config file never overwrites, the mask
    ''' column of the 3-column file and the address fields that Write All keeps in step.
    ''' </summary>
    Public Class ConfigLayout
        Public TrimEnd, UserStart, UserEnd, MfrStart, MfrEnd, ReadOnlyStart, ReadOnlyEnd, ReadWriteStart, ReadWriteEnd As Integer
        Public Special As New List(Of Integer)
        Public Mask() As String
        ''' <summary>
        ''' False for a family whose register list has no address fields (Manhattan): Write All then
        ''' sends the image only.
        ''' </summary>
        Public HasAddressFields As Boolean = True
        Public I2cAddress, PmbusAddress, I2cDisableAddrOffset, SampledAddrOffset, MfrFccm As stRegisterList
    End Class

    Friend WithEvents chkExpandAll As New CheckBox
    Friend WithEvents trvRegister As New TreeView
    Friend WithEvents txtTreeDescription As New TextBox
    Friend WithEvents lblRegName As New Label
    Friend WithEvents lblTreeAddress As New Label
    Friend WithEvents nudTreeValue As New NumericUpDown
    Friend WithEvents btnTreeRead As New Button
    Friend WithEvents btnTreeWrite As New Button
    Friend WithEvents txtRegisterAddress As New TextBox
    Friend WithEvents txtRegisterData As New TextBox
    Friend WithEvents btnReadRegister As New Button
    Friend WithEvents btnWriteRegister As New Button
    Friend WithEvents btnReadAllRegister As New Button
    Friend WithEvents btnWriteAllRegister As New Button
    Friend WithEvents btnLoadConfigFile As New Button
    Friend WithEvents btnSaveConfigFile As New Button
    Friend WithEvents btnCompareConfigFile As New Button With {.Text = "Compare Config File"}
    Friend WithEvents tssMessage As New Label
    Friend lblRegisterMap(255) As Label

    ''' <summary>
    ''' Field table: columns 0 group, 1 category, 2 display name, 3 field name, 4 hex address,
    ''' 5 offset, 6 width, 7 help (HTML).
    ''' </summary>
    Protected reg(,) As String
    ''' <summary>
    ''' The comparison table of the part (same columns), whose fields Compare Config File checks.
    ''' </summary>
    Protected compareTable(,) As String
    Protected Layout As ConfigLayout
    Protected recentlyLoadedRegMap As String = ""

    Public Sub New()
        Me.New(RegisterTable(Device(SelectedDeviceIndex).PartNumber), SVIDLayout(), ComparatorTable(Device(SelectedDeviceIndex).PartNumber))
    End Sub

    Protected Sub New(ByVal registerTable As String(,), ByVal mapLayout As ConfigLayout, ByVal comparisonTable As String(,))
        reg = registerTable
        Layout = mapLayout
        compareTable = comparisonTable
        AddControls()
        AddRegTreeNode()
        RefreshRegMapColor()
    End Sub

    ''' <summary>
    ''' FAE, MOUNTAIN and POWERUSER get the FAE table of the part; other users the PMBus table, or
    ''' the table without PMBus rows for the non-PMBus parts IR38165/265/365. IR382xx are the PVID parts.
    ''' </summary>
    Public Shared Function RegisterTable(ByVal partNumber As String) As String(,)
        Dim pvid As Boolean = partNumber.StartsWith("IR382")
        If IsPowerUser(True) Then Return If(pvid, ManhattanPVIDFAERegister.ManhattanPVIDFAEReg, ManhattanSVIDFAERegister.ManhattanSVIDFAEReg)
        If partNumber.StartsWith("IR38165") Or partNumber.StartsWith("IR38265") Or partNumber.StartsWith("IR38365") Then
            Return If(pvid, ManhattanPVIDRegister.ManhattanPVIDReg, ManhattanSVIDRegister.ManhattanSVIDReg)
        End If
        Return If(pvid, ManhattanPVIDPMBusRegister.ManhattanPVIDPMBusReg, ManhattanSVIDPMbusRegister.ManhattanSVIDPMBusReg)
    End Function

    ''' <summary>
    ''' The comparison table chosen as RegisterTable chooses the register table.
    ''' </summary>
    Public Shared Function ComparatorTable(ByVal partNumber As String) As String(,)
        Dim pvid As Boolean = partNumber.StartsWith("IR382")
        If IsPowerUser(True) Then Return If(pvid, ManhattanPVIDFAERegisterComparator.ManhattanPVIDFAERegComparator, ManhattanSVIDFAERegisterComparator.ManhattanSVIDFAERegComparator)
        If partNumber.StartsWith("IR38165") Or partNumber.StartsWith("IR38265") Or partNumber.StartsWith("IR38365") Then
            Return If(pvid, ManhattanPVIDRegisterComparator.ManhattanPVIDRegComparator, ManhattanSVIDRegisterComparator.ManhattanSVIDRegComparator)
        End If
        Return If(pvid, ManhattanPVIDPMBusRegisterComparator.ManhattanPVIDPMBusRegComparator, ManhattanSVIDPMbusRegisterComparator.ManhattanSVIDPMBusRegComparator)
    End Function

    ''' <summary>
    ''' MOUNTAIN and POWERUSER (and FAE when withFAE) see every address and the Intel HEX format.
    ''' </summary>
    Public Shared Function IsPowerUser(Optional ByVal withFAE As Boolean = False) As Boolean
        If Board Is Nothing Then Return False
        Return Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER" Or (withFAE And Board.UserLevel = "FAE")
    End Function

    Public Shared Function SVIDLayout() As ConfigLayout
        Dim r = ManhattanSVIDRegisterList.ManhattanSVID
        Dim l As New ConfigLayout With {.TrimEnd = r.MtpTrimEnd, .UserStart = r.MtpUserStart, .UserEnd = r.MtpUserEnd, .MfrStart = r.MtpMfrStart, .MfrEnd = r.MtpMfrEnd,
                                        .ReadOnlyStart = r.MtpReadOnlyStart, .ReadOnlyEnd = r.MtpReadOnlyEnd, .ReadWriteStart = r.MtpReadWriteStart, .ReadWriteEnd = r.MtpReadWriteEnd,
                                        .Mask = DeviceClassConstants.ManhattanSVIDMask, .I2cAddress = r.I2C_ADDRESS, .PmbusAddress = r.PMBUS_ADDRESS,
                                        .I2cDisableAddrOffset = r.I2C_DISABLE_ADDR_OFFSET, .SampledAddrOffset = r.SAMPLED_ADDR_OFFSET, .MfrFccm = r.MFR_FCCM}
        l.Special.AddRange({r.SLOPE_5V_HIGH.Address, r.SLOPE_5V_LOW.Address, r.VOUT_OFFSET.Address, r.RDSON_TC.Address})
        Return l
    End Function

    Private Sub AddControls()
        Dim x As Single = GlobalVariables.Xscale, y As Single = GlobalVariables.Yscale
        If x = 0 Then x = 1
        If y = 0 Then y = 1
        Me.Size = New Size(709 * x, 534 * y)
        chkExpandAll.Text = "Expand All"
        chkExpandAll.Location = New Point(6 * x, 4 * y)
        trvRegister.Location = New Point(6 * x, 28 * y)
        trvRegister.Size = New Size(250 * x, 500 * y)
        trvRegister.HideSelection = False
        lblRegName.Location = New Point(264 * x, 4 * y)
        lblRegName.Size = New Size(440 * x, 18 * y)
        lblRegName.Font = New Font(Me.Font, FontStyle.Bold)
        lblTreeAddress.Location = New Point(264 * x, 26 * y)
        lblTreeAddress.Size = New Size(170 * x, 18 * y)
        nudTreeValue.Location = New Point(440 * x, 24 * y)
        nudTreeValue.Size = New Size(70 * x, 20 * y)
        btnTreeRead.Text = "Read"
        btnTreeRead.Location = New Point(520 * x, 22 * y)
        btnTreeWrite.Text = "Write"
        btnTreeWrite.Location = New Point(600 * x, 22 * y)
        txtTreeDescription.Multiline = True
        txtTreeDescription.ReadOnly = True
        txtTreeDescription.ScrollBars = ScrollBars.Vertical
        txtTreeDescription.Location = New Point(264 * x, 50 * y)
        txtTreeDescription.Size = New Size(440 * x, 90 * y)
        For i As Integer = 0 To 255
            Dim cell As New Label With {.BorderStyle = BorderStyle.FixedSingle, .TextAlign = ContentAlignment.MiddleCenter, .Text = "00", .Tag = i,
                                        .Font = New Font("Courier New", 8, FontStyle.Regular, GraphicsUnit.Point, 0),
                                        .Location = New Point((290 + (i Mod 16) * 25) * x, (160 + (i \ 16) * 17) * y), .Size = New Size(24 * x, 16 * y)}
            AddHandler cell.Click, AddressOf RegisterMap_Click
            lblRegisterMap(i) = cell
            Me.Controls.Add(cell)
        Next
        For i As Integer = 0 To 15
            Me.Controls.Add(New Label With {.Text = Hex(i), .Location = New Point((298 + i * 25) * x, 144 * y), .AutoSize = True})
            Me.Controls.Add(New Label With {.Text = Hex(i) & "0", .Location = New Point(266 * x, (161 + i * 17) * y), .AutoSize = True})
        Next
        Me.Controls.Add(New Label With {.Text = "Address", .Location = New Point(264 * x, 438 * y), .AutoSize = True})
        txtRegisterAddress.Location = New Point(316 * x, 435 * y)
        txtRegisterAddress.Size = New Size(30 * x, 20 * y)
        txtRegisterAddress.Text = "00"
        Me.Controls.Add(New Label With {.Text = "Data", .Location = New Point(352 * x, 438 * y), .AutoSize = True})
        txtRegisterData.Location = New Point(386 * x, 435 * y)
        txtRegisterData.Size = New Size(30 * x, 20 * y)
        btnReadRegister.Text = "Read"
        btnReadRegister.Location = New Point(422 * x, 433 * y)
        btnWriteRegister.Text = "Write"
        btnWriteRegister.Location = New Point(500 * x, 433 * y)
        btnCompareConfigFile.Size = New Size(116 * x, 25 * y)
        btnCompareConfigFile.Location = New Point(588 * x, 433 * y)
        Dim buttons() As Button = {btnReadAllRegister, btnWriteAllRegister, btnLoadConfigFile, btnSaveConfigFile}
        Dim texts() As String = {"Read All Registers", "Write All Registers", "Load Config File", "Save Config File"}
        For i As Integer = 0 To 3
            buttons(i).Text = texts(i)
            buttons(i).Size = New Size(106 * x, 25 * y)
            buttons(i).Location = New Point((264 + i * 110) * x, 466 * y)
        Next
        tssMessage.Location = New Point(264 * x, 500 * y)
        tssMessage.Size = New Size(440 * x, 30 * y)
        Me.Controls.AddRange(New Control() {chkExpandAll, trvRegister, lblRegName, lblTreeAddress, nudTreeValue, btnTreeRead, btnTreeWrite, txtTreeDescription,
                                            txtRegisterAddress, txtRegisterData, btnReadRegister, btnWriteRegister, btnCompareConfigFile,
                                            btnReadAllRegister, btnWriteAllRegister, btnLoadConfigFile, btnSaveConfigFile, tssMessage})
    End Sub

#Region "Tree and map view"
    ''' <summary>
    ''' Builds the tree: one node per category, one per field below it (Tag = table row).
    ''' </summary>
    Public Sub AddRegTreeNode()
        trvRegister.BeginUpdate()
        trvRegister.Nodes.Clear()
        For m As Integer = 0 To reg.GetLength(0) - 1
            Dim category As TreeNode = If(trvRegister.Nodes.ContainsKey(reg(m, 1)), trvRegister.Nodes(reg(m, 1)), trvRegister.Nodes.Add(reg(m, 1), reg(m, 1)))
            category.Nodes.Add(reg(m, 2)).Tag = m
        Next
        trvRegister.EndUpdate()
    End Sub

    ''' <summary>
    ''' The register field of table row m.
    ''' </summary>
    Public Function FieldRegister(ByVal m As Integer) As stRegisterList
        Return New stRegisterList(reg(m, 3), CInt("&H" & reg(m, 4)), CInt(reg(m, 5)), CInt(reg(m, 6)))
    End Function

    ''' <summary>
    ''' Writes the image into the 16 x 16 view, coloured by MTP area; the selected field's byte is
    ''' highlighted.
    ''' </summary>
    Public Sub RefreshRegMapColor()
        Dim selected As Integer = -1
        If trvRegister.SelectedNode IsNot Nothing AndAlso trvRegister.SelectedNode.Tag IsNot Nothing Then selected = FieldRegister(CInt(trvRegister.SelectedNode.Tag)).Address
        For i As Integer = 0 To 255
            lblRegisterMap(i).Text = Device(SelectedDeviceIndex).Buffer(i)
            lblRegisterMap(i).BackColor = AreaColor(i)
            If i = selected Then lblRegisterMap(i).BackColor = Color.Orange
        Next
    End Sub

    Public Function AreaColor(ByVal address As Integer) As Color
        If address <= Layout.TrimEnd Then Return Color.LightGray
        If address >= Layout.UserStart And address <= Layout.UserEnd Then Return If(Layout.Special.Contains(address), Color.Khaki, Color.LightGreen)
        If address >= Layout.MfrStart And address <= Layout.MfrEnd Then Return Color.LightYellow
        If address >= Layout.ReadOnlyStart And address <= Layout.ReadOnlyEnd Then Return Color.LightSteelBlue
        If address >= Layout.ReadWriteStart And address <= Layout.ReadWriteEnd Then Return Color.LightCyan
        Return Color.White
    End Function

    ''' <summary>
    ''' Shows the image again: the view and the selected field.
    ''' </summary>
    Public Sub SyncingRegisterValues()
        RefreshRegMapColor()
        If trvRegister.SelectedNode IsNot Nothing AndAlso trvRegister.SelectedNode.Tag IsNot Nothing Then ShowField(CInt(trvRegister.SelectedNode.Tag))
        If Device(SelectedDeviceIndex).ConfigFile <> "" Then tssMessage.Text = "Config file: " & Device(SelectedDeviceIndex).ConfigFile
    End Sub

    Private Sub ShowField(ByVal m As Integer)
        Dim register As stRegisterList = FieldRegister(m)
        lblRegName.Text = reg(m, 2) & " (" & reg(m, 3) & ")"
        lblTreeAddress.Text = "Address 0x" & Hex(register.Address).PadLeft(2, "0"c) & ", offset " & register.Offset & ", width " & register.Length
        txtTreeDescription.Text = Regex.Replace(Regex.Replace(reg(m, 7), "<br\s*/?>|</tr>", vbCrLf), "<[^>]+>", " ").Trim
        nudTreeValue.Maximum = CDec(2 ^ register.Length - 1)
        nudTreeValue.Value = GetRegisterValue(SelectedDeviceIndex, register)
        txtRegisterAddress.Text = Hex(register.Address).PadLeft(2, "0"c)
        txtRegisterData.Text = Device(SelectedDeviceIndex).Buffer(register.Address)
    End Sub

    Private Sub trvRegister_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles trvRegister.AfterSelect
        If e.Node.Tag IsNot Nothing Then
            ShowField(CInt(e.Node.Tag))
            RefreshRegMapColor()
        End If
    End Sub

    Private Sub RegisterMap_Click(ByVal sender As Object, ByVal e As EventArgs)
        txtRegisterAddress.Text = Hex(CInt(CType(sender, Label).Tag)).PadLeft(2, "0"c)
        txtRegisterData.Text = CType(sender, Label).Text
    End Sub

    Private Sub chkExpandAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkExpandAll.CheckedChanged
        If chkExpandAll.Checked Then
            trvRegister.ExpandAll()
        Else
            trvRegister.CollapseAll()
        End If
    End Sub
#End Region

#Region "Read and write"
    Private Sub ShowStatus(ByVal status As Integer, ByVal job As String)
        tssMessage.Text = job & If(status = 0, " done.", " failed (" & status.ToString & ").")
    End Sub

    Private Sub btnTreeRead_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTreeRead.Click
        If trvRegister.SelectedNode Is Nothing OrElse trvRegister.SelectedNode.Tag Is Nothing Then Exit Sub
        Dim m As Integer = CInt(trvRegister.SelectedNode.Tag)
        ShowStatus(ReadRegister(SelectedDeviceIndex, FieldRegister(m)), "Read")
        ShowField(m)
        RefreshRegMapColor()
    End Sub

    Private Sub btnTreeWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTreeWrite.Click
        If trvRegister.SelectedNode Is Nothing OrElse trvRegister.SelectedNode.Tag Is Nothing Then Exit Sub
        Dim m As Integer = CInt(trvRegister.SelectedNode.Tag)
        ShowStatus(WriteRegister(SelectedDeviceIndex, FieldRegister(m), CInt(nudTreeValue.Value)), "Write")
        ShowField(m)
        RefreshRegMapColor()
    End Sub

    Private Sub btnReadRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReadRegister.Click
        Dim address As Integer = CInt("&H" & txtRegisterAddress.Text) And &HFF
        ShowStatus(I2cReadRegister(address), "Read")
        SyncingRegisterValues()
        txtRegisterAddress.Text = Hex(address).PadLeft(2, "0"c)
        txtRegisterData.Text = Device(SelectedDeviceIndex).Buffer(address)
    End Sub

    Private Sub btnWriteRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWriteRegister.Click
        Dim address As Integer = CInt("&H" & txtRegisterAddress.Text) And &HFF
        Device(SelectedDeviceIndex).Buffer(address) = Hex(CInt("&H" & txtRegisterData.Text) And &HFF).PadLeft(2, "0"c)
        ShowStatus(i2cWriteRegister(address), "Write")
        SyncingRegisterValues()
        txtRegisterAddress.Text = Hex(address).PadLeft(2, "0"c)
        txtRegisterData.Text = Device(SelectedDeviceIndex).Buffer(address)
    End Sub

    ''' <summary>
    ''' Reads the whole image from the chip (offline the image stays). Returns the USB status, -1
    ''' when the dongle is missing online.
    ''' </summary>
    Public Function ReadAllRegisters() As Integer
        If OnlineMode And Not UsbOk Then Return -1
        Dim status As Integer = i2cReadAllRegister()
        SyncingRegisterValues()
        Return status
    End Function

    ''' <summary>
    ''' Writes the whole image to the chip as ManhattanSVIDRegMapNonPMBusUC does: the I2C address
    ''' register first, then all 256 bytes; the device's I2C and PMBus addresses follow the image
    ''' (plus the sampled address offset unless it is disabled).
    ''' </summary>
    Public Function WriteAllRegisters() As Integer
        Return WriteAllRegisters(Layout)
    End Function

    Public Shared Function WriteAllRegisters(ByVal mapLayout As ConfigLayout) As Integer
        If OnlineMode And Not UsbOk Then Return -1
        Dim status As Integer = 0
        If mapLayout.HasAddressFields Then
            Dim addressoffset As Integer = 0
            If GetRegisterValue(SelectedDeviceIndex, mapLayout.I2cDisableAddrOffset) = 0 Then
                status = I2cReadRegister(mapLayout.SampledAddrOffset.Address)
                addressoffset = GetRegisterValue(SelectedDeviceIndex, mapLayout.SampledAddrOffset)
            End If
            status = i2cWriteRegister(mapLayout.I2cAddress.Address)
            Device(SelectedDeviceIndex).i2cAddress = GetRegisterValue(SelectedDeviceIndex, mapLayout.I2cAddress) + addressoffset
            status = status + i2cWriteBlockRegister(0, 256)
            Device(SelectedDeviceIndex).LoopNumber(0).PMBusAddress = GetRegisterValue(SelectedDeviceIndex, mapLayout.PmbusAddress) + addressoffset
        Else
            status = i2cWriteBlockRegister(0, 256)
        End If
        Return status
    End Function

    Private Sub btnReadAllRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReadAllRegister.Click
        ShowStatus(ReadAllRegisters(), "Read All")
    End Sub

    Private Sub btnWriteAllRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWriteAllRegister.Click
        ShowStatus(WriteAllRegisters(), "Write All")
    End Sub
#End Region

#Region "Config files"
    Public Shared Function ConfigFileFilter() As String
        If IsPowerUser() Then Return "3-Column Config File (*.txt)|*.txt|ATE Config File (*.txt)|*.txt|Intel Hex Format (*.hex)|*.hex|All Supported Files (*.txt; *.hex)|*.txt;*.hex"
        Return "3-Column Config File (*.txt)|*.txt|ATE Config File (*.txt)|*.txt|All files (*.*)|*.*"
    End Function

    ''' <summary>
    ''' Reads a config file into regmap: ATE ("//" header with "//CRC32=0x........", one more header
    ''' line, then "0xAA 0xVV 0xFF" rows; the CRC32 of all row bytes must match), Intel HEX
    ''' (records checked by their checksum, power users only) or 3-column ("AA VV II"). Only the MTP
    ''' user area is taken, every address for power users in the 3-column format; the special
    ''' registers of the layout are never overwritten. Returns "" or the error message.
    ''' </summary>
    Public Shared Function ReadConfigFile(ByVal fileName As String, ByVal regmap() As String, ByVal mapLayout As ConfigLayout, ByVal allAddresses As Boolean) As String
        Try
            Dim lines() As String = File.ReadAllLines(fileName)
            If lines(0).StartsWith("//") Then
                Dim n As Integer = 0
                Do Until lines(n).StartsWith("//CRC32")
                    n += 1
                Loop
                Dim crcText As String = lines(n).Substring(10)
                Dim bytes As New List(Of Byte)
                For n = n + 2 To lines.Length - 1
                    If lines(n).Trim = "" Then Exit For
                    For i As Integer = 0 To 2
                        bytes.Add(CByte("&H" & lines(n).Substring(2 + i * 5, 2)))
                    Next
                Next
                If crcText <> Hex(CRC32ByteArray(bytes.ToArray)).PadLeft(8, "0"c) Then Return "CRC mismatches. Config file is corrupted"
                For k As Integer = 0 To bytes.Count \ 3 - 1
                    StoreByte(regmap, bytes(k * 3), Hex(bytes(k * 3 + 1)).PadLeft(2, "0"c), mapLayout, False)
                Next
            ElseIf lines(0).StartsWith(":") Then
                If Not allAddresses Then Return "Intel hex file format is not supported"
                For Each line As String In lines
                    If line.ToUpper = ":00000001FF" Then Exit For
                    Dim count As Integer = CInt("&H" & line.Substring(1, 2))
                    Dim offset As Integer = CInt("&H" & line.Substring(3, 4))
                    Dim sum As Integer = 0
                    For i As Integer = 0 To 3 + count
                        sum += CInt("&H" & line.Substring(1 + i * 2, 2))
                    Next
                    If ((sum Xor 255) + 1) Mod 256 <> CInt("&H" & line.Substring(9 + count * 2, 2)) Then Return "Checksum mismatches. HEX file is corrupted"
                    For i As Integer = 0 To count - 1
                        StoreByte(regmap, offset + i, line.Substring(9 + i * 2, 2).ToUpper, mapLayout, False)
                    Next
                Next
            Else
                For Each line As String In lines
                    If line = "" Then Exit For
                    StoreByte(regmap, CInt("&H" & line.Substring(0, line.IndexOf(" "))), line.Substring(line.IndexOf(" ") + 1, 2).ToUpper, mapLayout, allAddresses)
                Next
            End If
            Return ""
        Catch ex As Exception
            Return "Invalid config file."
        End Try
    End Function

    Private Shared Sub StoreByte(ByVal regmap() As String, ByVal address As Integer, ByVal value As String, ByVal mapLayout As ConfigLayout, ByVal allAddresses As Boolean)
        If mapLayout.Special.Contains(address) Or address > regmap.Length - 1 Then Exit Sub
        If Not allAddresses And (address < mapLayout.UserStart Or address > mapLayout.UserEnd) Then Exit Sub
        regmap(address) = value
    End Sub

    ''' <summary>
    ''' Writes buffer as a config file: format 1 3-column (MTP user area, every address for power
    ''' users; third column the layout mask), 2 ATE with CRC32, 3 Intel HEX of all 256 bytes. The
    ''' special registers are left out of the text formats.
    ''' </summary>
    Public Shared Sub WriteConfigFile(ByVal buffer() As String, ByVal fileName As String, ByVal format As Integer, ByVal mapLayout As ConfigLayout, ByVal allAddresses As Boolean)
        Using writer As New StreamWriter(fileName)
            Select Case format
                Case CONST_CONFIG_FILE
                    For m As Integer = If(allAddresses, 0, mapLayout.UserStart) To If(allAddresses, 255, mapLayout.UserEnd)
                        If Not mapLayout.Special.Contains(m) Then writer.WriteLine(Hex(m).PadLeft(2, "0"c) & " " & buffer(m) & " " & mapLayout.Mask(m))
                    Next
                Case CONST_ATE_FILE
                    Dim rows As New List(Of String)
                    Dim bytes As New List(Of Byte)
                    For m As Integer = mapLayout.UserStart To mapLayout.UserEnd
                        If Not mapLayout.Special.Contains(m) Then
                            rows.Add("0x" & Hex(m).PadLeft(2, "0"c) & " 0x" & buffer(m) & " 0xFF")
                            bytes.AddRange({CByte(m), CByte("&H" & buffer(m)), CByte(&HFF)})
                        End If
                    Next
                    writer.WriteLine("//Initialize Important Registers")
                    writer.WriteLine("//CRC32=0x" & Hex(CRC32ByteArray(bytes.ToArray)).PadLeft(8, "0"c))
                    writer.WriteLine("//NVM Configuration Data")
                    For Each row As String In rows
                        writer.WriteLine(row)
                    Next
                Case CONST_INTEL_HEX_FILE
                    For offset As Integer = 0 To 255 Step 16
                        Dim line As String = ":10" & Hex(offset).PadLeft(4, "0"c) & "00"
                        Dim checksum As Integer = 16 + offset
                        For m As Integer = 0 To 15
                            line = line & buffer(offset + m)
                            checksum = checksum + CInt("&H" & buffer(offset + m))
                        Next
                        writer.WriteLine(line & Hex(((checksum Xor 255) + 1) Mod 256).PadLeft(2, "0"c))
                    Next
                    writer.WriteLine(":00000001FF")
            End Select
        End Using
    End Sub

    ''' <summary>
    ''' Asks for a config file and returns the selected device's image with the file laid over it,
    ''' or Nothing when cancelled or the file is invalid.
    ''' </summary>
    Protected Shared Function OpenConfigFile(ByVal mapLayout As ConfigLayout, ByRef fileName As String) As String()
        Using dlgOpenFile As New OpenFileDialog With {.DefaultExt = "txt", .Filter = ConfigFileFilter(), .FilterIndex = 1, .Title = "Open File", .FileName = fileName}
            If dlgOpenFile.ShowDialog() <> DialogResult.OK Then Return Nothing
            fileName = dlgOpenFile.FileName
        End Using
        Dim regmap() As String = CType(Device(SelectedDeviceIndex).Buffer.Clone, String())
        Dim message As String = ReadConfigFile(fileName, regmap, mapLayout, IsPowerUser())
        If message <> "" Then
            MsgBox(message)
            Return Nothing
        End If
        Return regmap
    End Function

    ''' <summary>
    ''' The register map of a config file the user picks, for Test_WriteProtect_ManhattanSVID.
    ''' </summary>
    Public Shared Function LoadConfigFileSVID_WriteProtectTest() As String()
        Return OpenConfigFile(SVIDLayout(), "")
    End Function

    ''' <summary>
    ''' Copies regmap into the image of device deviceIndex and records the file.
    ''' </summary>
    Public Shared Sub ApplyConfigFile(ByVal deviceIndex As Integer, ByVal regmap() As String, ByVal fileName As String)
        For i As Integer = 0 To regmap.Length - 1
            Device(deviceIndex).Buffer(i) = regmap(i)
        Next
        Device(deviceIndex).ConfigFile = fileName
    End Sub

    ''' <summary>
    ''' Asks for a config file and loads it into the selected device's image; offers to set FCCM
    ''' when the file clears it, and writes the chip when auto-write is on online. False when
    ''' nothing was loaded.
    ''' </summary>
    Public Shared Function LoadConfigFile(ByVal mapLayout As ConfigLayout, ByRef fileName As String) As Boolean
        Dim regmap() As String = OpenConfigFile(mapLayout, fileName)
        If regmap Is Nothing Then Return False
        ApplyConfigFile(SelectedDeviceIndex, regmap, fileName)
        If mapLayout.HasAddressFields AndAlso GetRegisterValue(SelectedDeviceIndex, mapLayout.MfrFccm) = 0 Then
            If MsgBox("Recommend operating in FCCM unless configuration is from a qualified AOT design by Pelrebex. " &
                      "Click on YES if this design is a qualified AOT design, otherwise click on NO and FCCM will be automatically set.", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                UpdateRegisterValue(mapLayout.MfrFccm, 1)
            End If
        End If
        If AutoWrite And OnlineMode Then WriteAllRegisters(mapLayout)
        Return True
    End Function

    ''' <summary>
    ''' Asks for a file name and saves the selected device's image in the chosen format.
    ''' </summary>
    Public Shared Function SaveConfigFile(ByVal mapLayout As ConfigLayout, ByRef fileName As String) As Boolean
        Using dlgSaveFile As New SaveFileDialog With {.DefaultExt = "txt", .Filter = ConfigFileFilter(), .FilterIndex = 1, .OverwritePrompt = True, .Title = "Save File", .FileName = fileName}
            If dlgSaveFile.ShowDialog() <> DialogResult.OK Then Return False
            fileName = dlgSaveFile.FileName
            ' Without the HEX format the third filter is "All files", saved as a 3-column file.
            Dim format As Integer = dlgSaveFile.FilterIndex
            If format = CONST_INTEL_HEX_FILE And Not IsPowerUser() Then format = CONST_CONFIG_FILE
            WriteConfigFile(Device(SelectedDeviceIndex).Buffer, fileName, format, mapLayout, IsPowerUser())
        End Using
        Device(SelectedDeviceIndex).ConfigFile = fileName
        Return True
    End Function

    ''' <summary>
    ''' Asks for a config file and compares its MTP user area (special registers aside) with the
    ''' image, read from the chip first when PMBus is checked. Nothing when cancelled.
    ''' </summary>
    Public Shared Function CompareConfigFile(ByVal mapLayout As ConfigLayout, ByRef fileName As String) As Boolean?
        Dim regmap() As String = OpenConfigFile(mapLayout, fileName)
        If regmap Is Nothing Then Return Nothing
        If Device(SelectedDeviceIndex).i2cOK = 2 Then i2cReadAllRegister()
        For address As Integer = mapLayout.UserStart To mapLayout.UserEnd
            If Not mapLayout.Special.Contains(address) AndAlso Device(SelectedDeviceIndex).Buffer(address) <> regmap(address) Then Return False
        Next
        Return True
    End Function

    Private Sub btnLoadConfigFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoadConfigFile.Click
        If LoadConfigFile(Layout, recentlyLoadedRegMap) Then SyncingRegisterValues()
    End Sub

    ''' <summary>
    ''' The fields of table whose value in regmap differs from the selected device's image: one row
    ''' per field with its name, hex address, image value and file value.
    ''' </summary>
    Public Shared Function CompareFields(ByVal table As String(,), ByVal regmap() As String) As List(Of String())
        Dim differences As New List(Of String())
        For m As Integer = 0 To table.GetLength(0) - 1
            Dim register As New stRegisterList(table(m, 3), CInt("&H" & table(m, 4)), CInt(table(m, 5)), CInt(table(m, 6)))
            Dim deviceValue As Integer = GetRegisterValue(SelectedDeviceIndex, register)
            Dim fileValue As Integer = GetRegisterValue(regmap, register)
            If deviceValue <> fileValue Then differences.Add({table(m, 2), table(m, 4), deviceValue.ToString, fileValue.ToString})
        Next
        Return differences
    End Function

    ''' <summary>
    ''' Compares a config file with the image field by field and lists the fields that differ.
    ''' </summary>
    Private Sub btnCompareConfigFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCompareConfigFile.Click
        Dim fileName As String = recentlyLoadedRegMap
        Dim regmap() As String = OpenConfigFile(Layout, fileName)
        If regmap Is Nothing Then Exit Sub
        Dim differences As List(Of String()) = CompareFields(compareTable, regmap)
        tssMessage.Text = differences.Count & " field(s) differ from " & fileName
        Using viewer As New Form With {.Text = "Compare Config File - " & fileName, .Size = New Size(560, 420), .StartPosition = FormStartPosition.CenterParent}
            Dim list As New ListView With {.Dock = DockStyle.Fill, .View = View.Details, .FullRowSelect = True, .GridLines = True}
            list.Columns.Add("Field", 220)
            list.Columns.Add("Address", 70)
            list.Columns.Add("Device", 100)
            list.Columns.Add("File", 100)
            For Each row As String() In differences
                list.Items.Add(New ListViewItem(row))
            Next
            viewer.Controls.Add(list)
            viewer.ShowDialog()
        End Using
    End Sub

    Private Sub btnSaveConfigFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSaveConfigFile.Click
        If SaveConfigFile(Layout, recentlyLoadedRegMap) Then tssMessage.Text = "Saved " & recentlyLoadedRegMap
    End Sub

#End Region

End Class
