Imports System.IO

''' <summary>
''' Register map page of AcadiaR2, built like AcadiaR1RegisterMapUC: grid of the 3072-byte image as
''' words, trees of the AcadiaR2 designer table, read/write of fields, words and the whole image,
''' config files, standard configurations and the FT2 write.
''' </summary>
Partial Public Class AcadiaR2RegisterMapUC

    ''' <summary>
    ''' The designer table must be assigned before AddRegTreeNode fills the trees from it, and the
    ''' grid must be built by AddRegisterMap before RefreshRegMap fills it with values.
    ''' </summary>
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
        ' The link counts as up only when USB is connected, online mode is on, and the device
        ' reports i2cOK = 2 or the check is forced. VB's And/Or evaluate every operand, so
        ' Device(SelectedDeviceIndex) is indexed even when USB is down, and SelectedDeviceIndex
        ' must therefore be valid.
        Return UsbOk And OnlineMode And (Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk)
    End Function

    Private Sub RegisterMap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Offline, the buffer cannot be confirmed against the chip, so the page opens marked out
        ' of sync.
        If Not IsOnline() Then Device(SelectedDeviceIndex).InSync = False
        ShowSync()
        ' RefreshRegMap passes this flag to RefreshWordGrid and sets it again after each refresh.
        registerMapLoaded = True
    End Sub

    Private Sub ShowSync()
        AcadiaR1RegisterMapUC.ShowSyncState(tssSync)
    End Sub

    Private Sub ShowResult(ByVal result As Integer)
        AcadiaR1RegisterMapUC.ShowResultState(tssMessage, result)
    End Sub

#Region "Grid"
    Private Sub AddRegisterMap()
        AcadiaR1RegisterMapUC.AddWordGrid(dgvRegisterMap)
    End Sub

    Public Sub RefreshRegMap()
        AcadiaR1RegisterMapUC.RefreshWordGrid(dgvRegisterMap, RegionList(), registerMapLoaded)
        registerMapLoaded = True
    End Sub

    Private Sub dgvRegisterMap_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvRegisterMap.CellClick
        ' The header row (index -1) and column 0, which holds the row label, are ignored.
        If e.RowIndex < 0 Or e.ColumnIndex < 1 Then Exit Sub
        ' Each row covers 16 bytes and each data column holds one 2-byte word. For example, row 3,
        ' column 5 gives 3*16 + 4*2 = 56, which is shown as "0038".
        txtWordAddress.Text = Hex(e.RowIndex * 16 + (e.ColumnIndex - 1) * 2).PadLeft(4, "0"c)
        txtWordData.Text = CStr(dgvRegisterMap.Item(e.ColumnIndex, e.RowIndex).Value)
    End Sub
#End Region

#Region "Register tree"
    Public Sub AddRegTreeNode()
        ' The hashtables are recreated on every call, so node-text lookups from an earlier fill
        ' are dropped. Each one maps a node's text to its row in reg, as used in
        ' trvRegister_AfterSelect.
        HashTableCommon = New Hashtable
        HashTableLoop0 = New Hashtable
        HashTableLoop1 = New Hashtable
        AcadiaR1RegisterMapUC.FillRegisterTrees(reg, New TreeView() {trvRegisterCommon, trvRegisterLoop0, trvRegisterLoop1}, New Hashtable() {HashTableCommon, HashTableLoop0, HashTableLoop1})
        ' The Loop 1 tab is usable only when the selected device has more than one loop.
        tabLoop1.Enabled = Device(SelectedDeviceIndex).NumberOfLoops > 1
    End Sub

    Private Sub chkExpandAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExpandAll.CheckedChanged
        For Each trv As TreeView In New TreeView() {trvRegisterCommon, trvRegisterLoop0, trvRegisterLoop1}
            If chkExpandAll.Checked Then trv.ExpandAll() Else trv.CollapseAll()
        Next
    End Sub

    Private Sub tbcRegisterTree_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcRegisterTree.SelectedIndexChanged
        lblSelectedLoop.Text = tbcRegisterTree.SelectedTab.Text
        ' Each tab covers 1024 bytes, so tab index 2 gives a LoopBase of 2048. Three tabs of 1024
        ' bytes span the 3072-byte image.
        LoopBase = tbcRegisterTree.SelectedIndex * 1024
    End Sub

    Private Function SelectedField() As stRegisterList
        Return AcadiaR1RegisterMapUC.RegisterField(reg, trvIndex)
    End Function

    Private Sub trvRegister_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles trvRegisterCommon.AfterSelect, trvRegisterLoop0.AfterSelect, trvRegisterLoop1.AfterSelect
        ' Only child nodes carry a field. Root-level nodes are group headers and are skipped.
        If e.Node Is Nothing OrElse e.Node.Level = 0 Then Exit Sub
        ' The lookup table follows the tree that raised the event. The common table is the
        ' default.
        Dim table As Hashtable = HashTableCommon
        If sender Is trvRegisterLoop0 Then table = HashTableLoop0
        If sender Is trvRegisterLoop1 Then table = HashTableLoop1
        ' If the node text is not in the table, the lookup gives Nothing, and CInt turns that into
        ' 0.
        trvIndex = CInt(table(e.Node.Text))
        Dim field As stRegisterList = SelectedField()
        AcadiaR1RegisterMapUC.ShowFieldHeader(field, lblRegName, lblTreeAddress, nudTreeValue)
        ' Column 7 of the designer row holds the field's description text.
        txtTreeDescription.Text = reg(trvIndex, 7)
        btnTreeRead.Enabled = True
        btnTreeWrite.Enabled = True
        ' If showing the value fails, the exception is discarded, so the name, address and buttons
        ' set above stay visible.
        Try
            ShowTreeValue()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ShowTreeValue()
        AcadiaR1RegisterMapUC.ShowFieldValue(SelectedField(), nudTreeValue, lblValueHex, txtRegisterDecoder)
    End Sub

    Private Sub btnTreeRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTreeRead.Click
        ' An empty name means no field has been selected in any tree yet.
        If lblRegName.Text = "" Then Exit Sub
        Dim result As Integer = 0
        ' Offline, result stays 0 and the value is shown from the buffer as it is.
        If IsOnline() Then result = i2cReadWord(SelectedDeviceIndex, SelectedField().Address)
        ' Only negative results are shown as errors. Any other read result is reported as 0.
        ShowResult(If(result < 0, result, 0))
        ShowTreeValue()
        RefreshRegMap()
    End Sub

    Private Sub btnTreeWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTreeWrite.Click
        If lblRegName.Text = "" Then Exit Sub
        Dim field As stRegisterList = SelectedField()
        ' The buffer is updated before any chip access, so an offline edit is kept and the device
        ' is marked out of sync.
        UpdateWordRegisterValue(SelectedDeviceIndex, field, CInt(nudTreeValue.Value))
        If IsOnline() Then
            ' Any negative write result is reported as -2.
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
        ' If ReadWordText returns False, the data box and the grid are left unchanged.
        If Not AcadiaR1RegisterMapUC.ReadWordText(txtWordAddress.Text, IsOnline(), data) Then Exit Sub
        txtWordData.Text = data
        RefreshRegMap()
    End Sub

    Private Sub btnWordWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWordWrite.Click
        If Not AcadiaR1RegisterMapUC.WriteWordText(txtWordAddress.Text, txtWordData.Text, IsOnline()) Then Exit Sub
        ShowSync()
        RefreshRegMap()
    End Sub
#End Region

#Region "Whole image"
    Private Sub btnReadAllRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReadAllRegister.Click
        ' A read changes the buffer, so RefreshRegMap is passed as the follow-up. A write leaves
        ' the buffer as it is, so none is passed.
        AcadiaR1RegisterMapUC.TransferImage(tssMessage, tssSync, "Reading...", IsOnline(), AddressOf ReadDevice, AddressOf RefreshRegMap)
    End Sub

    Private Sub btnWriteAllRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWriteAllRegister.Click
        AcadiaR1RegisterMapUC.TransferImage(tssMessage, tssSync, "Writing...", IsOnline(), AddressOf i2cWriteAcadiaDevice, Nothing)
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
        ' Indices 0..3071 give 3072 entries. The family defaults are filled in first, so any
        ' address the file does not set keeps its default.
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
        ' A warning is raised only when the field reads exactly 1. The image itself is not
        ' changed.
        If GetWordRegisterValue(image, AcadiaR2.AUTO_LOW_POWER_EN) = 1 Then
            MsgBox("Warning: auto_low_power_en 0x0040[10:10] must be set to 0 always (" & partNumber & ").", MsgBoxStyle.Critical)
        End If
    End Sub

    Private Sub btnLoadConfigFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadConfigFile.Click
        Dim fileName As String = Nothing
        Dim image() As String = AcadiaR1RegisterMapUC.AskConfigImage(recentlyLoadedRegMap, Function() New AcadiaR2MicFileSelector, fileName)
        ' An empty array means nothing was chosen. In that case neither the recent file name nor
        ' the device's ConfigFile is updated.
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
        ' Entries past 3072 are ignored, and Nothing entries leave the existing buffer byte in
        ' place, so a partial image only overwrites what it sets.
        For i As Integer = 0 To Math.Min(image.Length, 3072) - 1
            If image(i) IsNot Nothing Then Device(SelectedDeviceIndex).Buffer(i) = image(i)
        Next
        ' The device is marked out of sync before the write attempt. Only a write result of 0
        ' restores sync, so a failed or skipped write leaves it out of sync.
        Device(SelectedDeviceIndex).InSync = False
        If AutoWrite And IsOnline() Then
            Dim result As Integer = i2cWriteAcadiaDevice()
            Device(SelectedDeviceIndex).InSync = (result = 0)
            ShowResult(result)
        End If
        ShowSync()
        RefreshRegMap()
        ' The tree value is redrawn only when a field is selected, so it reflects the new buffer.
        If lblRegName.Text <> "" And trvIndex >= 0 Then ShowTreeValue()
    End Sub

    Private Sub btnSaveRegisters_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveRegisters.Click
        Dim fileName As String = AcadiaR1RegisterMapUC.AskConfigFileName(recentlyLoadedRegMap)
        If fileName IsNot Nothing Then
            ' The current buffer is saved. The chip is not read first.
            AcadiaR1RegisterMapUC.WriteConfigFile(fileName, Device(SelectedDeviceIndex).PartNumber, Device(SelectedDeviceIndex).Buffer)
            recentlyLoadedRegMap = fileName
            Device(SelectedDeviceIndex).ConfigFile = fileName
        End If
    End Sub

    Private Sub btnSaveHexFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveHexFile.Click
        AcadiaR1RegisterMapUC.SaveHexFile()
    End Sub
#End Region

#Region "Standard configurations and help"
    Private Sub btnLoadStandard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadStandard.Click
        cmsStandardDesign.Show(btnLoadStandard, 0, 0)
    End Sub

    Private Sub tsmIR35207Std31VDDQVPP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmIR35207Std31VDDQVPP.Click
        ' LoadStandardConfigFile reads standardFile, so the field must be set before the call.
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

    Private Sub LoadStandardConfigFile()
        ' A standard image goes through ApplyImage, so it gets the same auto-write and sync
        ' handling as a loaded file.
        ApplyImage(AcadiaR1RegisterMapUC.StandardImage(standardFile))
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        Dim frmHelpMTP As New HelpMTP("Common")
        frmHelpMTP.Show()
    End Sub
    ''' <summary>
    ''' Writes the FT2 set of the image (WriteTahoeDevice) to the chip.
    ''' </summary>
    Private Sub btnWriteFT2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWriteFT2.Click
        ' When offline, a red message is shown and nothing is written.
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
        ' This checks only online mode and the given device's link state. Unlike IsOnline, it does
        ' not check UsbOk or the selected device.
        If Not OnlineMode Then Return 0
        If Device(deviceIndex).i2cOK = 2 Or ForceI2cPMBusOk Then Return UsbCommandModule.i2cWriteBufferList(deviceIndex, bufferList)
        Return -2
    End Function
#End Region

End Class
