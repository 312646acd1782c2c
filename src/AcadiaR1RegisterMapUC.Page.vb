Imports System.IO

''' <summary>
''' Register map page of the two-loop word-addressed controllers. The grid shows the device image
''' (Device.Buffer, 3072 byte entries) as 16-bit words, 0xC0 rows of eight words; the three trees
''' list the fields of the family's designer table by scope (Common, Loop0, Loop1) and group. The
''' same page serves Acadia (through AcadiaRegisterMapUC), AcadiaR1 and Evsanor: the designer table,
''' the region bounds and the device read follow the family of the selected device.
''' </summary>
Partial Public Class AcadiaR1RegisterMapUC

    Public Sub New()
        InitializeComponent()
        Select Case Device(SelectedDeviceIndex).Family
            Case "Acadia"
                reg = AcadiaRegisterDesigner.AcadiaRegDesigner
            Case "Evsanor"
                reg = EvsanorRegisterDesigner.EvsanorRegDesigner
            Case Else
                reg = AcadiaR1RegisterDesigner.AcadiaR1RegDesigner
        End Select
        AddRegisterMap()
        AddRegTreeNode()
        RefreshRegMap()
    End Sub

    ''' <summary>
    ''' Region bounds (ComUserStart, LoopROEnd …) of the selected device's register list.
    ''' </summary>
    Private Function RegionList() As Object
        Select Case Device(SelectedDeviceIndex).Family
            Case "Acadia"
                Return AcadiaRegisterList.Acadia
            Case "Evsanor"
                Return EvsanorRegisterList.Evsanor
            Case Else
                Return AcadiaR1RegisterList.AcadiaR1
        End Select
    End Function

    Private Function ReadDevice() As Integer
        If Device(SelectedDeviceIndex).Family = "Acadia" Then
            Return i2cReadAcadiaDevice()
        Else
            Return i2cReadAcadiaR1Device()
        End If
    End Function

    Private Function IsOnline() As Boolean
        Return UsbOk And OnlineMode And (Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk)
    End Function

    Private Sub RegisterMap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not IsOnline() Then Device(SelectedDeviceIndex).InSync = False
        ShowSync()
        registerMapLoaded = True
    End Sub

    Private Sub ShowSync()
        ShowSyncState(tssSync)
    End Sub

    Private Sub ShowResult(ByVal result As Integer)
        ShowResultState(tssMessage, result)
    End Sub

#Region "Grid"
    Private Sub AddRegisterMap()
        AddWordGrid(dgvRegisterMap)
    End Sub

    Public Sub RefreshRegMap()
        RefreshWordGrid(dgvRegisterMap, RegionList(), registerMapLoaded)
        registerMapLoaded = True
    End Sub

    Private Sub dgvRegisterMap_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvRegisterMap.CellClick
        If e.RowIndex < 0 Or e.ColumnIndex < 1 Then Exit Sub
        txtWordAddress.Text = Hex(e.RowIndex * 16 + (e.ColumnIndex - 1) * 2).PadLeft(4, "0"c)
        txtWordData.Text = CStr(dgvRegisterMap.Item(e.ColumnIndex, e.RowIndex).Value)
    End Sub
#End Region

#Region "Register tree"
    Public Sub AddRegTreeNode()
        HashTableCommon = New Hashtable
        HashTableLoop0 = New Hashtable
        HashTableLoop1 = New Hashtable
        FillRegisterTrees(reg, New TreeView() {trvRegisterCommon, trvRegisterLoop0, trvRegisterLoop1}, New Hashtable() {HashTableCommon, HashTableLoop0, HashTableLoop1})
        tabLoop1.Enabled = Device(SelectedDeviceIndex).NumberOfLoops > 1
    End Sub

    Private Sub chkExpandAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExpandAll.CheckedChanged
        For Each trv As TreeView In New TreeView() {trvRegisterCommon, trvRegisterLoop0, trvRegisterLoop1}
            If chkExpandAll.Checked Then trv.ExpandAll() Else trv.CollapseAll()
        Next
    End Sub

    Private Sub tbcRegisterTree_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcRegisterTree.SelectedIndexChanged
        lblSelectedLoop.Text = tbcRegisterTree.SelectedTab.Text
        LoopBase = tbcRegisterTree.SelectedIndex * 1024
    End Sub

    Private Function SelectedField() As stRegisterList
        Return RegisterField(reg, trvIndex)
    End Function

    Private Sub trvRegister_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles trvRegisterCommon.AfterSelect, trvRegisterLoop0.AfterSelect, trvRegisterLoop1.AfterSelect
        If e.Node Is Nothing OrElse e.Node.Level = 0 Then Exit Sub
        Dim table As Hashtable = HashTableCommon
        If sender Is trvRegisterLoop0 Then table = HashTableLoop0
        If sender Is trvRegisterLoop1 Then table = HashTableLoop1
        trvIndex = CInt(table(e.Node.Text))
        Dim field As stRegisterList = SelectedField()
        ShowFieldHeader(field, lblRegName, lblTreeAddress, nudTreeValue)
        txtTreeDescription.Text = reg(trvIndex, 7)
        btnTreeRead.Enabled = True
        btnTreeWrite.Enabled = True
        Try
            ShowTreeValue()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ShowTreeValue()
        ShowFieldValue(SelectedField(), nudTreeValue, lblValueHex, txtRegisterDecoder)
    End Sub

    Private Sub btnTreeRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTreeRead.Click
        If lblRegName.Text = "" Then Exit Sub
        Dim result As Integer = 0
        If IsOnline() Then result = i2cReadWord(SelectedDeviceIndex, SelectedField().Address)
        ShowResult(If(result < 0, result, 0))
        ShowTreeValue()
        RefreshRegMap()
    End Sub

    Private Sub btnTreeWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTreeWrite.Click
        If lblRegName.Text = "" Then Exit Sub
        Dim field As stRegisterList = SelectedField()
        UpdateWordRegisterValue(SelectedDeviceIndex, field, CInt(nudTreeValue.Value))
        If IsOnline() Then
            ShowResult(If(i2cWriteWord(field.Address) < 0, -2, 0))
        Else
            Device(SelectedDeviceIndex).InSync = False
        End If
        ShowSync()
        ShowTreeValue()
        RefreshRegMap()
    End Sub
#End Region

#Region "Word read/write"
    Private Sub btnWordRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWordRead.Click
        Dim data As String = Nothing
        If Not ReadWordText(txtWordAddress.Text, IsOnline(), data) Then Exit Sub
        txtWordData.Text = data
        RefreshRegMap()
    End Sub

    Private Sub btnWordWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWordWrite.Click
        If Not WriteWordText(txtWordAddress.Text, txtWordData.Text, IsOnline()) Then Exit Sub
        ShowSync()
        RefreshRegMap()
    End Sub
#End Region

#Region "Whole image"
    Private Sub btnReadAllRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadAllRegister.Click
        TransferImage(tssMessage, tssSync, "Reading...", IsOnline(), AddressOf ReadDevice, AddressOf RefreshRegMap)
    End Sub

    Private Sub btnWriteAllRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWriteAllRegister.Click
        TransferImage(tssMessage, tssSync, "Writing...", IsOnline(), AddressOf i2cWriteAcadiaDevice, Nothing)
    End Sub

    ''' <summary>
    ''' Reads a config file (lines "hex-address hex-byte", "//" comments) over a copy of the
    ''' device's image and returns that copy, 3072 entries indexed by address; an empty array when
    ''' the file is missing or unreadable. The device itself is left unchanged.
    ''' </summary>
    Public Shared Function LoadAcadiaR1BRegisterMap(ByVal deviceIndex As Integer, ByVal fileDialog As FileDialog) As String()
        Dim image(3071) As String
        For i As Integer = 0 To 3071
            image(i) = Device(deviceIndex).Buffer(i)
        Next
        If Not ReadConfigFile(fileDialog.FileName, image) Then Return New String() {}
        Return image
    End Function

    ''' <summary>
    ''' Puts each "hex-address hex-byte" line of the file (an optional third column is ignored)
    ''' into image; addresses past the image are dropped. False when the file is missing or a line
    ''' cannot be read.
    ''' </summary>
    Public Shared Function ReadConfigFile(ByVal fileName As String, ByVal image() As String) As Boolean
        If Not File.Exists(fileName) Then Return False
        Try
            For Each line As String In File.ReadAllLines(fileName)
                line = line.Trim
                If line = "" OrElse line.StartsWith("//") Then Continue For
                Dim parts() As String = line.Replace("0x", "").Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                Dim addr As Integer = CInt("&H" & parts(0))
                If addr < image.Length Then image(addr) = parts(1).Substring(0, 2).ToUpper
            Next
        Catch ex As Exception
            MsgBox("Invalid config file")
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Reads the images of a multi-image config file ("//CRC32 :" line checked over the lines up to
    ''' "[End]", then per image a "[Image xx" line, a name line and 0xC0 lines of 16 bytes). The
    ''' user picks one in selector (an Acadia MIC file selector: cboConfigSelector,
    ''' SelectedMicIndex); its 3072 bytes are returned, or an empty array when the file is corrupt
    ''' or nothing is picked.
    ''' </summary>
    Public Shared Function LoadAcadiaMicFile(ByVal fileName As String, ByVal selector As Object) As String()
        Dim lines() As String = File.ReadAllLines(fileName)
        Dim images As New List(Of String())
        ' the selectors' combo box is Friend, which late binding does not reach
        Dim configSelector As ComboBox = CType(CType(selector, Form).Controls.Find("cboConfigSelector", True)(0), ComboBox)
        Try
            Dim n As Integer = 0
            While Not lines(n).Contains("//CRC32 :")
                n += 1
            End While
            Dim crcText As String = lines(n).Substring(12)
            Dim crcLines() As String = lines.Skip(n + 1).Take(Array.IndexOf(lines, "[End]") - n).ToArray
            If Hex(CalculateCRC32(crcLines, crcLines.Length)).PadLeft(8, "0"c) <> crcText Then
                MsgBox("Error: CRC32 verificatin failed.", MsgBoxStyle.Critical)
                Return New String() {}
            End If
            While lines(n) <> "[End]"
                If lines(n).StartsWith("[Image") Then
                    Dim image(3071) As String
                    configSelector.Items.Add(lines(n).Substring(7, 2) + " " + lines(n + 1).Substring(14))
                    For i As Integer = 0 To &HBF
                        For j As Integer = 0 To 15
                            image(i * 16 + j) = lines(n + 2 + i).Substring(j * 3, 2)
                        Next
                    Next
                    images.Add(image)
                    n += 2 + &HC0
                Else
                    n += 1
                End If
            End While
        Catch ex As Exception
            MsgBox("The config file is corrupted!", MsgBoxStyle.Critical)
            Return New String() {}
        End Try
        If images.Count = 0 Then Return New String() {}
        If selector.ShowDialog <> DialogResult.OK Then Return New String() {}
        Return images(selector.SelectedMicIndex)
    End Function

    Private Sub btnLoadConfigFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadConfigFile.Click
        Dim fileName As String = Nothing
        Dim image() As String = AskConfigImage(recentlyLoadedRegMap, Function() New AcadiaR1MicFileSelector, fileName)
        If image.Length > 0 Then
            recentlyLoadedRegMap = fileName
            Device(SelectedDeviceIndex).ConfigFile = fileName
            ApplyImage(image)
        End If
    End Sub

    ''' <summary>
    ''' Copies an image into the device buffer, writes it to the chip when AutoWrite is on and the
    ''' link is up, and refreshes the page.
    ''' </summary>
    Private Sub ApplyImage(ByVal image() As String)
        For i As Integer = 0 To Math.Min(image.Length, 3072) - 1
            If image(i) IsNot Nothing Then Device(SelectedDeviceIndex).Buffer(i) = image(i)
        Next
        Device(SelectedDeviceIndex).InSync = False
        If AutoWrite And IsOnline() Then
            Dim result As Integer = i2cWriteAcadiaDevice()
            Device(SelectedDeviceIndex).InSync = (result = 0)
            ShowResult(result)
        End If
        ShowSync()
        RefreshRegMap()
        If lblRegName.Text <> "" And trvIndex >= 0 Then ShowTreeValue()
    End Sub

    Private Sub btnSaveRegisters_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveRegisters.Click
        Dim fileName As String = AskConfigFileName(recentlyLoadedRegMap)
        If fileName IsNot Nothing Then
            WriteConfigFile(fileName, Device(SelectedDeviceIndex).PartNumber, Device(SelectedDeviceIndex).Buffer)
            recentlyLoadedRegMap = fileName
            Device(SelectedDeviceIndex).ConfigFile = fileName
        End If
    End Sub

    Private Sub btnSaveHexFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveHexFile.Click
        SaveHexFile()
    End Sub
#End Region

#Region "Standard configurations and help"
    Private Sub btnLoadStandard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadStandard.Click
        cmsStandardDesign.Show(btnLoadStandard, 0, 0)
    End Sub

    Private Sub tsmIR35207Std31VDDQVPP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmIR35207Std31VDDQVPP.Click
        standardFile = IR35207_STD_3PLUS1_VDDQVPP.ConfigurationFile
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR35212Std61VCOREVSA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmIR35212Std61VCOREVSA.Click
        standardFile = IR35212_STD_6PLUS1_VCOREVSA.ConfigurationFile
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR35215Std61VCOREVSA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmIR35215Std61VCOREVSA.Click
        standardFile = IR35215_VCOREVSA_6PLUS1.ConfigurationFile
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR35215Traveller61165WVR13Server_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmIR35215Traveller61165WVR13Server.Click
        standardFile = IR35215_TRAVELLER_6PLUS1_165W_VR13_SERVER.ConfigurationFile
        LoadStandardConfigFile()
    End Sub

    Private Sub LoadStandardConfigFile()
        ApplyImage(StandardImage(standardFile))
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        Dim frmHelpMTP As New HelpMTP("Common")
        frmHelpMTP.Show()
    End Sub
#End Region

#Region "Shared with AcadiaR2RegisterMapUC and AcadieR0RegisterMapUC"
    Friend Shared Sub ShowSyncState(ByVal tssSync As Control)
        If Device(SelectedDeviceIndex).InSync Then
            tssSync.BackColor = Color.YellowGreen
            tssSync.Text = "In Sync"
        Else
            tssSync.BackColor = Color.Yellow
            tssSync.Text = "Off Sync"
        End If
    End Sub

    Friend Shared Sub ShowResultState(ByVal tssMessage As Control, ByVal result As Integer)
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

    Friend Shared Sub AddWordGrid(ByVal dgvRegisterMap As DataGridView)
        Dim Column As DataGridViewTextBoxColumn
        dgvRegisterMap.Columns.Clear()
        Column = New DataGridViewTextBoxColumn()
        Column.Width = 43 * Xscale
        Column.SortMode = DataGridViewColumnSortMode.NotSortable
        Column.Name = "Base16"
        Column.HeaderText = ""
        dgvRegisterMap.Columns.Add(Column)
        For i As Integer = 0 To &HE Step 2
            Column = New DataGridViewTextBoxColumn()
            Column.SortMode = DataGridViewColumnSortMode.NotSortable
            Column.Width = 46 * Xscale
            Column.Name = "A" + i.ToString
            Column.HeaderText = Hex(i + 1) & ":" & Hex(i)
            dgvRegisterMap.Columns.Add(Column)
        Next
        For i As Integer = 0 To &HBF
            dgvRegisterMap.Rows.Add(Hex(i * 16).PadLeft(4, "0"c))
            dgvRegisterMap.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Next
        dgvRegisterMap.Columns(0).DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Shows the image as words (high byte first) and colours each word by the region bounds of rl
    ''' (a register list); once loaded, a word that differs from what the grid showed is YellowGreen.
    ''' </summary>
    Friend Shared Sub RefreshWordGrid(ByVal dgvRegisterMap As DataGridView, ByVal rl As Object, ByVal loaded As Boolean)
        Dim comCnfgEnd As Integer = rl.ComCnfgEnd, comTrimStart As Integer = rl.ComTrimStart, comTrimEnd As Integer = rl.ComTrimEnd
        Dim comUserStart As Integer = rl.ComUserStart, comUserEnd As Integer = rl.ComUserEnd
        Dim comROStart As Integer = rl.ComROStart, comROEnd As Integer = rl.ComROEnd
        Dim comRWStart As Integer = rl.ComRWStart, comRWEnd As Integer = rl.ComRWEnd
        Dim comUserROStart As Integer = rl.ComUserROStart, comUserROEnd As Integer = rl.ComUserROEnd
        Dim loopTrimEnd As Integer = rl.LoopTrimEnd, loopUserStart As Integer = rl.LoopUserStart, loopUserEnd As Integer = rl.LoopUserEnd
        Dim loopROStart As Integer = rl.LoopROStart, loopROEnd As Integer = rl.LoopROEnd
        Dim loopRWStart As Integer = rl.LoopRWStart, loopRWEnd As Integer = rl.LoopRWEnd
        Dim value As String
        For i As Integer = 0 To &HBF
            For j As Integer = 0 To 7
                Dim addr As Integer = i * 16 + j * 2
                value = Device(SelectedDeviceIndex).Buffer(addr + 1) & Device(SelectedDeviceIndex).Buffer(addr)
                Dim cell As DataGridViewCell = dgvRegisterMap.Item(j + 1, i)
                Dim offset As Integer = addr Mod 1024
                Dim back As Color = Color.WhiteSmoke
                If addr < 1024 Then
                    If offset <= comCnfgEnd Then
                        back = Color.Aquamarine
                    ElseIf offset >= comTrimStart And offset <= comTrimEnd Then
                        back = Color.Khaki
                    ElseIf offset >= comUserStart And offset <= comUserEnd Then
                        back = Color.PeachPuff
                    ElseIf offset >= comROStart And offset <= comROEnd Then
                        back = Color.BurlyWood
                    ElseIf offset >= comRWStart And offset <= comRWEnd Then
                        back = Color.LightSteelBlue
                    ElseIf offset >= comUserROStart And offset <= comUserROEnd Then
                        back = Color.BurlyWood
                    End If
                Else
                    If offset <= loopTrimEnd Then
                        back = Color.Khaki
                    ElseIf offset >= loopUserStart And offset <= loopUserEnd Then
                        back = Color.PeachPuff
                    ElseIf offset >= loopROStart And offset <= loopROEnd Then
                        back = Color.BurlyWood
                    ElseIf offset >= loopRWStart And offset <= loopRWEnd Then
                        back = Color.LightSteelBlue
                    ElseIf offset >= &H200 Then
                        back = Color.LightSteelBlue
                    End If
                End If
                If loaded And cell.Value IsNot Nothing AndAlso CStr(cell.Value) <> value Then back = Color.YellowGreen
                cell.Style.BackColor = back
                cell.Value = value
            Next
        Next
    End Sub

    ''' <summary>
    ''' Fills the trees (Common, Loop0, Loop1) from the designer table: one group node per change of
    ''' column 1 and one leaf per field, keyed in the tree's hashtable by its display name.
    ''' </summary>
    Friend Shared Sub FillRegisterTrees(ByVal reg(,) As String, ByVal trees() As TreeView, ByVal tables() As Hashtable)
        Dim scopes() As String = {"Common", "Loop0", "Loop1"}
        For t As Integer = 0 To 2
            trees(t).BeginUpdate()
            trees(t).Nodes.Clear()
            Dim group As TreeNode = Nothing
            For i As Integer = 0 To reg.GetUpperBound(0)
                If reg(i, 0) = scopes(t) Then
                    If group Is Nothing OrElse group.Text <> reg(i, 1) Then group = trees(t).Nodes.Add(reg(i, 1))
                    group.Nodes.Add(reg(i, 2))
                    tables(t)(reg(i, 2)) = i
                End If
            Next
            trees(t).EndUpdate()
        Next
    End Sub

    Friend Shared Function RegisterField(ByVal reg(,) As String, ByVal index As Integer) As stRegisterList
        Return New stRegisterList(reg(index, 3), CInt(reg(index, 4)), CInt(reg(index, 5)), CInt(reg(index, 6)))
    End Function

    Friend Shared Sub ShowFieldHeader(ByVal field As stRegisterList, ByVal lblRegName As Control, ByVal lblTreeAddress As Control, ByVal nudTreeValue As NumericUpDown)
        lblRegName.Text = field.Name
        Dim a As Integer = field.Address - field.Address Mod 2
        lblTreeAddress.Text = "0x" & Hex(a) & "-" & Hex(a + 1) & "[" & (15 - field.Offset).ToString & ":" & (16 - field.Offset - field.Length).ToString & "]"
        nudTreeValue.Minimum = 0
        nudTreeValue.Maximum = CDec(Math.Pow(2, field.Length) - 1)
    End Sub

    Friend Shared Sub ShowFieldValue(ByVal field As stRegisterList, ByVal nudTreeValue As NumericUpDown, ByVal lblValueHex As Control, ByVal txtRegisterDecoder As Control)
        Dim value As Integer = GetWordRegisterValue(SelectedDeviceIndex, field)
        nudTreeValue.Value = Math.Min(value, nudTreeValue.Maximum)
        lblValueHex.Text = "x" & Hex(value).PadLeft(4, "0"c)
        txtRegisterDecoder.Text = Int2Bin(value, field.Length)
    End Sub

    ''' <summary>
    ''' Asks for a config file (.txt over the device image, or .mic through the selector that
    ''' newSelector makes) and returns its image, empty when cancelled or unreadable.
    ''' </summary>
    Friend Shared Function AskConfigImage(ByVal recent As String, ByVal newSelector As Func(Of Object), ByRef fileName As String) As String()
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Config File (*.txt)|*.txt|Multi-Image Config files (*.mic)|*.mic|All files (*.*)|*.*"
        ofd.Title = "Open File"
        If recent <> "" Then ofd.FileName = recent
        Dim image() As String = New String() {}
        If ofd.ShowDialog = DialogResult.OK Then
            fileName = ofd.FileName
            If ofd.FileName.ToLower.EndsWith(".mic") Then
                image = LoadAcadiaMicFile(ofd.FileName, newSelector())
            Else
                image = LoadAcadiaR1BRegisterMap(SelectedDeviceIndex, ofd)
            End If
        End If
        ofd.Dispose()
        Return image
    End Function

    ''' <summary>
    ''' Asks where to save a config file (starting at recent); Nothing when cancelled.
    ''' </summary>
    Friend Shared Function AskConfigFileName(ByVal recent As String) As String
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Config File (*.txt)|*.txt|All files (*.*)|*.*"
        sfd.Title = "Save File"
        sfd.OverwritePrompt = True
        If recent <> "" Then sfd.FileName = recent
        Dim fileName As String = Nothing
        If sfd.ShowDialog = DialogResult.OK Then fileName = sfd.FileName
        sfd.Dispose()
        Return fileName
    End Function

    ''' <summary>
    ''' Writes the first 3072 entries of image as "address byte" lines under a part number and date header.
    ''' </summary>
    Friend Shared Sub WriteConfigFile(ByVal fileName As String, ByVal partNumber As String, ByVal image() As String)
        Using writer As New StreamWriter(fileName)
            writer.WriteLine("//Part Number : " & partNumber)
            writer.WriteLine("//Date : " & Now.ToString)
            For i As Integer = 0 To 3071
                writer.WriteLine(Hex(i).PadLeft(4, "0"c) & " " & image(i))
            Next
        End Using
    End Sub

    Friend Shared Sub SaveHexFile()
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Intel Hex Format (*.hex)|*.hex"
        sfd.Title = "Save File"
        If sfd.ShowDialog = DialogResult.OK Then
            Using writer As New StreamWriter(sfd.FileName)
                For offset As Integer = 0 To 3071 Step 16
                    Dim line As String = ":10" & Hex(offset).PadLeft(4, "0"c) & "00"
                    Dim checksum As Integer = 16 + (offset \ 256) + (offset Mod 256)
                    For m As Integer = 0 To 15
                        line &= Device(SelectedDeviceIndex).Buffer(offset + m)
                        checksum += CInt("&H" & Device(SelectedDeviceIndex).Buffer(offset + m))
                    Next
                    writer.WriteLine(line & Hex((256 - checksum Mod 256) Mod 256).PadLeft(2, "0"c))
                Next
                writer.WriteLine(":00000001FF")
            End Using
        End If
        sfd.Dispose()
    End Sub

    ''' <summary>
    ''' standardFile rows are address (four hex digits), value, mask; each row's value goes into
    ''' the returned image at its address.
    ''' </summary>
    Friend Shared Function StandardImage(ByVal standardFile(,) As String) As String()
        Dim image(3071) As String
        For i As Integer = 0 To standardFile.GetUpperBound(0)
            Dim addr As Integer = CInt("&H" & standardFile(i, 0))
            If addr < 3072 Then image(addr) = standardFile(i, 1)
        Next
        Return image
    End Function

    ''' <summary>
    ''' Reads or writes the whole image (transfer) when online, shows the result and sync state in the
    ''' status labels and runs after (when given) before the message turns back from busy.
    ''' </summary>
    Friend Shared Sub TransferImage(ByVal tssMessage As Control, ByVal tssSync As Control, ByVal text As String, ByVal online As Boolean, ByVal transfer As Func(Of Integer), ByVal after As Action)
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        tssMessage.Text = text
        Dim result As Integer = 0
        If online Then
            result = transfer()
            Device(SelectedDeviceIndex).InSync = (result = 0)
        End If
        ShowResultState(tssMessage, result)
        ShowSyncState(tssSync)
        If after IsNot Nothing Then after()
        tssMessage.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Reads the word at the hex address (made even, inside the device image) from the chip when
    ''' online and returns it from the image in data; False when the address is invalid or too high.
    ''' </summary>
    Friend Shared Function ReadWordText(ByVal addressText As String, ByVal online As Boolean, ByRef data As String) As Boolean
        Dim addr As Integer
        Try
            addr = CInt("&H" & addressText) And Not 1
        Catch ex As Exception
            MsgBox("Invalid address")
            Return False
        End Try
        If addr < 0 Or addr + 1 >= Device(SelectedDeviceIndex).Buffer.Length Then Return False
        If online Then i2cReadWord(SelectedDeviceIndex, addr)
        data = Device(SelectedDeviceIndex).Buffer(addr + 1) & Device(SelectedDeviceIndex).Buffer(addr)
        Return True
    End Function

    ''' <summary>
    ''' Puts the hex word into the image at the hex address (made even, inside the device image) and
    ''' writes it to the chip when online, else marks the device off sync; False when either is invalid.
    ''' </summary>
    Friend Shared Function WriteWordText(ByVal addressText As String, ByVal dataText As String, ByVal online As Boolean) As Boolean
        Dim addr As Integer
        Dim data As String
        Try
            addr = CInt("&H" & addressText) And Not 1
            data = Hex(CInt("&H" & dataText) And &HFFFF).PadLeft(4, "0"c)
        Catch ex As Exception
            MsgBox("Invalid address or data")
            Return False
        End Try
        If addr < 0 Or addr + 1 >= Device(SelectedDeviceIndex).Buffer.Length Then Return False
        Device(SelectedDeviceIndex).Buffer(addr + 1) = data.Substring(0, 2)
        Device(SelectedDeviceIndex).Buffer(addr) = data.Substring(2, 2)
        If online Then
            i2cWriteWord(addr)
        Else
            Device(SelectedDeviceIndex).InSync = False
        End If
        Return True
    End Function
#End Region

End Class
