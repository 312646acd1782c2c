Imports System.IO

''' <summary>
''' Register map page of AcadiaR2, built like AcadiaR1RegisterMapUC: grid of the 3072-byte image as
''' words, trees of the AcadiaR2 designer table, read/write of fields, words and the whole image,
''' config files, standard configurations and the FT2 write.
''' </summary>
Partial Public Class AcadiaR2RegisterMapUC

    Public Sub New()
        InitializeComponent()
        reg = AcadiaR2RegisterDesigner.AcadiaR2RegDesigner
        AddRegisterMap()
        AddRegTreeNode()
        RefreshRegMap()
    End Sub

    Private Function RegionList() As Object
        Return AcadiaR2RegisterList.AcadiaR2
    End Function

    Private Function ReadDevice() As Integer
        Return i2cReadAcadiaR2Device()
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
        If Device(SelectedDeviceIndex).InSync Then
            tssSync.BackColor = Color.YellowGreen
            tssSync.Text = "In Sync"
        Else
            tssSync.BackColor = Color.Yellow
            tssSync.Text = "Off Sync"
        End If
    End Sub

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

#Region "Grid"
    Private Sub AddRegisterMap()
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
    ''' Shows the image as words (high byte first) and colours each word by its region; a word that
    ''' differs from what the grid showed before is marked YellowGreen.
    ''' </summary>
    Public Sub RefreshRegMap()
        Dim rl As Object = RegionList()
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
                If registerMapLoaded And cell.Value IsNot Nothing AndAlso CStr(cell.Value) <> value Then back = Color.YellowGreen
                cell.Style.BackColor = back
                cell.Value = value
            Next
        Next
        registerMapLoaded = True
    End Sub

    Private Sub dgvRegisterMap_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvRegisterMap.CellClick
        If e.RowIndex < 0 Or e.ColumnIndex < 1 Then Exit Sub
        txtWordAddress.Text = Hex(e.RowIndex * 16 + (e.ColumnIndex - 1) * 2).PadLeft(4, "0"c)
        txtWordData.Text = CStr(dgvRegisterMap.Item(e.ColumnIndex, e.RowIndex).Value)
    End Sub
#End Region

#Region "Register tree"
    ''' <summary>
    ''' Fills the three trees from the designer table: one group node per change of column 1 and one
    ''' leaf per field, keyed in the tree's hashtable by its display name.
    ''' </summary>
    Public Sub AddRegTreeNode()
        HashTableCommon = New Hashtable
        HashTableLoop0 = New Hashtable
        HashTableLoop1 = New Hashtable
        Dim trees() As TreeView = {trvRegisterCommon, trvRegisterLoop0, trvRegisterLoop1}
        Dim tables() As Hashtable = {HashTableCommon, HashTableLoop0, HashTableLoop1}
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
        Return New stRegisterList(reg(trvIndex, 3), CInt(reg(trvIndex, 4)), CInt(reg(trvIndex, 5)), CInt(reg(trvIndex, 6)))
    End Function

    Private Sub trvRegister_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles trvRegisterCommon.AfterSelect, trvRegisterLoop0.AfterSelect, trvRegisterLoop1.AfterSelect
        If e.Node Is Nothing OrElse e.Node.Level = 0 Then Exit Sub
        Dim table As Hashtable = HashTableCommon
        If sender Is trvRegisterLoop0 Then table = HashTableLoop0
        If sender Is trvRegisterLoop1 Then table = HashTableLoop1
        trvIndex = CInt(table(e.Node.Text))
        Dim field As stRegisterList = SelectedField()
        lblRegName.Text = field.Name
        Dim a As Integer = field.Address - field.Address Mod 2
        lblTreeAddress.Text = "0x" & Hex(a) & "-" & Hex(a + 1) & "[" & (15 - field.Offset).ToString & ":" & (16 - field.Offset - field.Length).ToString & "]"
        nudTreeValue.Minimum = 0
        nudTreeValue.Maximum = CDec(Math.Pow(2, field.Length) - 1)
        txtTreeDescription.Text = reg(trvIndex, 7)
        btnTreeRead.Enabled = True
        btnTreeWrite.Enabled = True
        Try
            ShowTreeValue()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ShowTreeValue()
        Dim field As stRegisterList = SelectedField()
        Dim value As Integer = GetWordRegisterValue(SelectedDeviceIndex, field)
        nudTreeValue.Value = Math.Min(value, nudTreeValue.Maximum)
        lblValueHex.Text = "x" & Hex(value).PadLeft(4, "0"c)
        txtRegisterDecoder.Text = Int2Bin(value, field.Length)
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
        Dim addr As Integer
        Try
            addr = CInt("&H" & txtWordAddress.Text) And &HFFE
        Catch ex As Exception
            MsgBox("Invalid address")
            Exit Sub
        End Try
        If IsOnline() Then i2cReadWord(SelectedDeviceIndex, addr)
        txtWordData.Text = Device(SelectedDeviceIndex).Buffer(addr + 1) & Device(SelectedDeviceIndex).Buffer(addr)
        RefreshRegMap()
    End Sub

    Private Sub btnWordWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWordWrite.Click
        Dim addr As Integer
        Dim data As String
        Try
            addr = CInt("&H" & txtWordAddress.Text) And &HFFE
            data = Hex(CInt("&H" & txtWordData.Text) And &HFFFF).PadLeft(4, "0"c)
        Catch ex As Exception
            MsgBox("Invalid address or data")
            Exit Sub
        End Try
        Device(SelectedDeviceIndex).Buffer(addr + 1) = data.Substring(0, 2)
        Device(SelectedDeviceIndex).Buffer(addr) = data.Substring(2, 2)
        If IsOnline() Then
            i2cWriteWord(addr)
        Else
            Device(SelectedDeviceIndex).InSync = False
        End If
        ShowSync()
        RefreshRegMap()
    End Sub
#End Region

#Region "Whole image"
    Private Sub btnReadAllRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadAllRegister.Click
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Reading..."
        Dim result As Integer = 0
        If IsOnline() Then
            result = ReadDevice()
            Device(SelectedDeviceIndex).InSync = (result = 0)
        End If
        ShowResult(result)
        ShowSync()
        RefreshRegMap()
        tssMessage.BackColor = Color.White
    End Sub

    Private Sub btnWriteAllRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWriteAllRegister.Click
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Writing..."
        Dim result As Integer = 0
        If IsOnline() Then
            result = i2cWriteAcadiaDevice()
            Device(SelectedDeviceIndex).InSync = (result = 0)
        End If
        ShowResult(result)
        ShowSync()
        tssMessage.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Asks for a config file and returns the AcadiaR2 image it gives over the family defaults
    ''' (3072 entries indexed by address), or Nothing when the dialog is cancelled or the file is
    ''' invalid. Used when a device is added with a custom start configuration.
    ''' </summary>
    Public Shared Function OpenAcadiaR2CRegisterMap() As String()
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Config File (*.txt)|*.txt|All files (*.*)|*.*"
        ofd.Title = "Open File"
        If ofd.ShowDialog <> DialogResult.OK Then Return Nothing
        Dim image(3071) As String
        For i As Integer = 0 To 3071
            image(i) = DeviceClassConstants.AcadiaR2Defaults(i)
        Next
        If Not AcadiaR1RegisterMapUC.ReadConfigFile(ofd.FileName, image) Then Return Nothing
        Return image
    End Function

    ''' <summary>
    ''' auto_low_power_en (0x0040[10]) must stay 0 in every AcadiaR2 configuration; a loaded image
    ''' that sets it is reported, as the multi-config file list does.
    ''' </summary>
    Public Shared Sub CheckConfigFile(ByVal image() As String, ByVal partNumber As String)
        If GetWordRegisterValue(image, AcadiaR2.AUTO_LOW_POWER_EN) = 1 Then
            MsgBox("Warning: auto_low_power_en 0x0040[10:10] must be set to 0 always (" & partNumber & ").", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub btnLoadConfigFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadConfigFile.Click
        Dim ofd As New OpenFileDialog
        ofd.Filter = "Config File (*.txt)|*.txt|Multi-Image Config files (*.mic)|*.mic|All files (*.*)|*.*"
        ofd.Title = "Open File"
        If recentlyLoadedRegMap <> "" Then ofd.FileName = recentlyLoadedRegMap
        If ofd.ShowDialog = DialogResult.OK Then
            Dim image() As String
            If ofd.FileName.ToLower.EndsWith(".mic") Then
                image = AcadiaR1RegisterMapUC.LoadAcadiaMicFile(ofd.FileName, New AcadiaR2MicFileSelector)
            Else
                image = AcadiaR1RegisterMapUC.LoadAcadiaR1BRegisterMap(SelectedDeviceIndex, ofd)
            End If
            If image.Length > 0 Then
                recentlyLoadedRegMap = ofd.FileName
                Device(SelectedDeviceIndex).ConfigFile = ofd.FileName
                ApplyImage(image)
            End If
        End If
        ofd.Dispose()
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
        Dim sfd As New SaveFileDialog
        sfd.Filter = "Config File (*.txt)|*.txt|All files (*.*)|*.*"
        sfd.Title = "Save File"
        sfd.OverwritePrompt = True
        If recentlyLoadedRegMap <> "" Then sfd.FileName = recentlyLoadedRegMap
        If sfd.ShowDialog = DialogResult.OK Then
            Using writer As New StreamWriter(sfd.FileName)
                writer.WriteLine("//Part Number : " & Device(SelectedDeviceIndex).PartNumber)
                writer.WriteLine("//Date : " & Now.ToString)
                For i As Integer = 0 To 3071
                    writer.WriteLine(Hex(i).PadLeft(4, "0"c) & " " & Device(SelectedDeviceIndex).Buffer(i))
                Next
            End Using
            recentlyLoadedRegMap = sfd.FileName
            Device(SelectedDeviceIndex).ConfigFile = sfd.FileName
        End If
        sfd.Dispose()
    End Sub

    Private Sub btnSaveHexFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveHexFile.Click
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
#End Region

#Region "Standard configurations and help"
    Private Sub btnLoadStandard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadStandard.Click
        cmsStandardDesign.Show(btnLoadStandard, 0, 0)
    End Sub

    Private Sub tsmIR35207Std31VDDQVPP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmIR35207Std31VDDQVPP.Click
        standardFile = IR35207_STD_3PLUS1_VDDQVPP.ConfigurationFile
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR35215VCOREVSA61_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmIR35215VCOREVSA61.Click
        standardFile = IR35215_VCOREVSA_6PLUS1.ConfigurationFile
        LoadStandardConfigFile()
    End Sub

    Private Sub tsmIR35215VR1380_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmIR35215VR1380.Click
        standardFile = IR35215_8PLUS0_VR13.ConfigurationFile
        LoadStandardConfigFile()
    End Sub

    ''' <summary>
    ''' standardFile rows are address (four hex digits), value, mask; each row's value goes into
    ''' the image at its address.
    ''' </summary>
    Private Sub LoadStandardConfigFile()
        Dim image(3071) As String
        For i As Integer = 0 To standardFile.GetUpperBound(0)
            Dim addr As Integer = CInt("&H" & standardFile(i, 0))
            If addr < 3072 Then image(addr) = standardFile(i, 1)
        Next
        ApplyImage(image)
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        Dim frmHelpMTP As New HelpMTP("Common")
        frmHelpMTP.Show()
    End Sub
    ''' <summary>
    ''' Writes the FT2 set of the image (WriteTahoeDevice) to the chip.
    ''' </summary>
    Private Sub btnWriteFT2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWriteFT2.Click
        If IsOnline() Then
            WriteTahoeDevice(SelectedDeviceIndex)
            ShowResult(0)
        Else
            tssMessage.Text = "I2C connection is not ready"
            tssMessage.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Returns 0 offline, -2 when the link is down and not forced, otherwise the write result.
    ''' </summary>
    Public Function WriteBufferList(deviceIndex As Integer, bufferList As List(Of BufferClass)) As Integer
        If Not OnlineMode Then Return 0
        If Device(deviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then Return UsbCommandModule.i2cWriteBufferList(deviceIndex, bufferList)
        Return -2
    End Function
#End Region

End Class
