Imports System.IO

''' <summary>
''' Register map page of the AcadieR0 (XDPE11280A): the grid shows the first 3072 bytes of the
''' device image (Device.Buffer) as 16-bit words, 0xC0 rows of eight words; the three trees
''' list the fields of AcadieR0RegisterDesigner by scope (Common, Loop0, Loop1) and group.
''' </summary>
Partial Public Class AcadieR0RegisterMapUC

    ''' <summary>
    ''' Set to SelectedIndex * 1024 when the tree tab changes, so the three tabs give 0, 1024 and
    ''' 2048.
    ''' </summary>
    Private LoopBase As Integer
    ''' <summary>
    ''' RefreshRegMap passes this flag to RefreshWordGrid and then sets it, so only the refresh made
    ''' from the constructor sees False.
    ''' </summary>
    Private registerMapLoaded As Boolean
    ''' <summary>
    ''' Field table of the designer, indexed by trvIndex; column 7 holds the description text shown
    ''' under the tree.
    ''' </summary>
    Protected reg(,) As String
    ''' <summary>
    ''' Each of the three tables maps a tree node's text to its row in reg, one table per tree, and
    ''' all three are filled by AddRegTreeNode.
    ''' </summary>
    Private HashTableCommon As Hashtable
    Private HashTableLoop0 As Hashtable
    Private HashTableLoop1 As Hashtable
    ''' <summary>
    ''' -1 means no field is selected: the tree read and write handlers exit, and ApplyImage skips
    ''' the field display.
    ''' </summary>
    Private trvIndex As Integer = -1
    ''' <summary>
    ''' The last file loaded or saved here, handed to the file prompts and updated only after a load
    ''' or save succeeds.
    ''' </summary>
    Private recentlyLoadedRegMap As String
    ''' <summary>
    ''' Set by a standard-design menu handler just before LoadStandardConfigFile reads it.
    ''' </summary>
    Private standardFile(,) As String

    Public Sub New()
        InitializeComponent()
        ' reg must be set before AddRegTreeNode, which builds the trees from it.
        reg = AcadieR0RegisterDesigner.AcadieR0RegDesigner
        ' Package config, FT2 and standard designs are kept for the designer user levels.
        Dim designer As Boolean = (Board.UserLevel = "FAE") Or (Board.UserLevel = "MOUNTAIN") Or (Board.UserLevel = "POWERUSER")
        ' All three designer buttons share one visibility test on Board.UserLevel, so the other
        ' levels never see them.
        btnPackageConfig.Visible = designer
        btnLoadStandard.Visible = designer
        btnWriteFT2.Visible = designer
        ' The grid is built first, then the trees, then the first refresh fills the grid with the
        ' device image.
        AddRegisterMap()
        AddRegTreeNode()
        RefreshRegMap()
    End Sub

    ''' <summary>
    ''' Region bounds (ComUserStart, LoopROEnd …) of the family's register list.
    ''' </summary>
    Protected Overridable Function RegionList() As Object
        Return AcadieR0RegisterList.AcadieR0
    End Function

    Protected Overridable Function ReadDevice() As Integer
        Return i2cReadAcadieR0Device()
    End Function

    Private Function IsOnline() As Boolean
        ' And rather than AndAlso evaluates every operand, so Device(SelectedDeviceIndex) is
        ' indexed even when USB is down; i2cOK must equal 2 unless ForceI2cPMBusOk is set.
        Return UsbOk And OnlineMode And (Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk)
    End Function

    Private Sub RegisterMap_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Opening the page offline marks the image as out of sync with the chip; an online open
        ' leaves InSync as it was.
        If Not IsOnline() Then Device(SelectedDeviceIndex).InSync = False
        ShowSync()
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
        ' Row -1 is the header and column 0 holds the row label, so only word cells fill the
        ' address box.
        If e.RowIndex < 0 Or e.ColumnIndex < 1 Then Exit Sub
        ' Each row spans 16 bytes and each data column one 2-byte word: row 3, column 2 gives 3 *
        ' 16 + 1 * 2 = 50, shown as "0032".
        txtWordAddress.Text = Hex(e.RowIndex * 16 + (e.ColumnIndex - 1) * 2).PadLeft(4, "0"c)
        txtWordData.Text = CStr(dgvRegisterMap.Item(e.ColumnIndex, e.RowIndex).Value)
    End Sub
#End Region

#Region "Register tree"
    Public Sub AddRegTreeNode()
        HashTableCommon = New Hashtable
        HashTableLoop0 = New Hashtable
        HashTableLoop1 = New Hashtable
        ' The tree and table arrays are in the same order, so tree i is paired with table i.
        AcadiaR1RegisterMapUC.FillRegisterTrees(reg, New TreeView() {trvRegisterCommon, trvRegisterLoop0, trvRegisterLoop1}, New Hashtable() {HashTableCommon, HashTableLoop0, HashTableLoop1})
    End Sub

    Private Sub chkExpandAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExpandAll.CheckedChanged
        For Each trv As TreeView In New TreeView() {trvRegisterCommon, trvRegisterLoop0, trvRegisterLoop1}
            If chkExpandAll.Checked Then trv.ExpandAll() Else trv.CollapseAll()
        Next
    End Sub

    Private Sub tbcRegisterTree_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbcRegisterTree.SelectedIndexChanged
        lblSelectedLoop.Text = tbcRegisterTree.SelectedTab.Text
        ' Tab 0 gives 0, tab 1 gives 1024 and tab 2 gives 2048.
        LoopBase = tbcRegisterTree.SelectedIndex * 1024
    End Sub

    Private Function SelectedField() As stRegisterList
        Return AcadiaR1RegisterMapUC.RegisterField(reg, trvIndex)
    End Function

    Private Sub trvRegister_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles trvRegisterCommon.AfterSelect, trvRegisterLoop0.AfterSelect, trvRegisterLoop1.AfterSelect
        ' Level 0 nodes are groups; only deeper nodes name a field.
        If e.Node Is Nothing OrElse e.Node.Level = 0 Then Exit Sub
        Dim table As Hashtable = HashTableCommon
        If sender Is trvRegisterLoop0 Then table = HashTableLoop0
        If sender Is trvRegisterLoop1 Then table = HashTableLoop1
        ' The table is chosen by sender; a text missing from it returns Nothing, which CInt turns
        ' into row 0.
        trvIndex = CInt(table(e.Node.Text))
        Dim field As stRegisterList = SelectedField()
        AcadiaR1RegisterMapUC.ShowFieldHeader(field, lblRegName, lblTreeAddress, nudTreeValue)
        txtTreeDescription.Text = reg(trvIndex, 7)
        btnTreeRead.Enabled = True
        btnTreeWrite.Enabled = True
        ShowTreeValue()
    End Sub

    Private Sub ShowTreeValue()
        AcadiaR1RegisterMapUC.ShowFieldValue(SelectedField(), nudTreeValue, lblValueHex, txtRegisterDecoder)
    End Sub

    Private Sub btnTreeRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTreeRead.Click
        If trvIndex < 0 Then Exit Sub
        Dim result As Integer = 0
        ' Offline, result stays 0, so the status shows success and the field is shown from the
        ' buffer without a read.
        If IsOnline() Then result = i2cReadWord(SelectedDeviceIndex, SelectedField().Address)
        ' Negative read results are shown as they are; zero and positive ones are shown as
        ' success.
        ShowResult(If(result < 0, result, 0))
        ShowTreeValue()
        RefreshRegMap()
    End Sub

    Private Sub btnTreeWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTreeWrite.Click
        If trvIndex < 0 Then Exit Sub
        Dim field As stRegisterList = SelectedField()
        ' The buffer is updated before any I2C write, so an offline edit still lands in the image
        ' and only the sync flag records that the chip differs.
        UpdateWordRegisterValue(SelectedDeviceIndex, field, CInt(nudTreeValue.Value))
        If IsOnline() Then
            ' Every negative write result is reported as -2.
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
        ' ReadWordText fills data through its ByRef argument; a False return leaves the boxes and
        ' grid untouched.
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
        ' Reading passes RefreshRegMap as the callback so the grid shows the new image.
        AcadiaR1RegisterMapUC.TransferImage(tssMessage, tssSync, "Reading...", IsOnline(), AddressOf ReadDevice, AddressOf RefreshRegMap)
    End Sub

    Private Sub btnWriteAllRegister_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWriteAllRegister.Click
        ' Writing passes Nothing, so no refresh callback follows the transfer.
        AcadiaR1RegisterMapUC.TransferImage(tssMessage, tssSync, "Writing...", IsOnline(), AddressOf i2cWriteAcadiaDevice, Nothing)
    End Sub

    ''' <summary>
    ''' Reads a config file (lines "hex-address hex-byte", "//" comments) over a copy of the
    ''' device's image and returns that copy, 3072 entries indexed by address; an empty array when
    ''' the file is unreadable. The device itself is left unchanged.
    ''' </summary>
    Public Shared Function LoadAcadieR0ConfigFile(ByVal deviceIndex As Integer, ByVal fileName As String) As String()
        ' The file is read over a copy of the current image, so addresses the file does not list
        ' keep the device's values.
        Dim image(3071) As String
        For i As Integer = 0 To 3071
            image(i) = Device(deviceIndex).Buffer(i)
        Next
        ' Only a message: execution continues, and ReadConfigFile's result decides what is
        ' returned.
        If Not File.Exists(fileName) Then MsgBox("Invalid config file")
        ' An empty array is the failure signal that callers test through Length.
        If Not AcadiaR1RegisterMapUC.ReadConfigFile(fileName, image) Then Return New String() {}
        Return image
    End Function

    ''' <summary>
    ''' Reads the images of a multi-image config file ("//CRC32 :" line, a "//" header with the
    ''' family, then per image a "[Image xx" line, a name line and 0xC0 lines of 16 bytes, closed by
    ''' "[End]"). The user picks one in AcadieR0MicFileSelector; its 3072 bytes are returned, or an
    ''' empty array when the file is corrupt or nothing is picked.
    ''' </summary>
    Public Shared Function LoadAcadieR0MicFile(ByVal fileName As String) As String()
        Return AcadiaR1RegisterMapUC.LoadAcadiaMicFile(fileName, New AcadieR0MicFileSelector)
    End Function

    Private Sub btnLoadConfigFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadConfigFile.Click
        Dim fileName As String = Nothing
        ' AskConfigImage returns the chosen file name through fileName; an empty image means
        ' cancel or failure.
        Dim image() As String = AcadiaR1RegisterMapUC.AskConfigImage(recentlyLoadedRegMap, Function() New AcadieR0MicFileSelector, fileName)
        ' The file name and ConfigFile change only when an image was actually obtained.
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
        ' Math.Min stops at 3072 entries, a shorter array updates only its own length, and Nothing
        ' entries keep the buffer's value.
        For i As Integer = 0 To Math.Min(image.Length, 3072) - 1
            If image(i) IsNot Nothing Then Device(SelectedDeviceIndex).Buffer(i) = image(i)
        Next
        ' Cleared before writing; only a write result of 0 restores InSync, so a failed or skipped
        ' write leaves the image marked out of sync.
        Device(SelectedDeviceIndex).InSync = False
        If AutoWrite And IsOnline() Then
            Dim result As Integer = i2cWriteAcadiaDevice()
            Device(SelectedDeviceIndex).InSync = (result = 0)
            ShowResult(result)
        End If
        ShowSync()
        RefreshRegMap()
        ' The field panel is refreshed only when a field is selected, since SelectedField needs a
        ' valid trvIndex.
        If trvIndex >= 0 Then ShowTreeValue()
    End Sub

    ''' <summary>
    ''' Writes the image as "address byte" lines; user_password (0x5E) carries the value entered
    ''' in AcadieR0RegMapPassword, the device image keeps its own.
    ''' </summary>
    Public Shared Sub SaveAcadieR0ConfigFile(ByVal deviceIndex As Integer, ByVal fileName As String, ByVal password As Integer)
        Dim image(3071) As String
        For i As Integer = 0 To 3071
            image(i) = Device(deviceIndex).Buffer(i)
        Next
        ' The password is written into the copy only; Device(deviceIndex).Buffer keeps its own
        ' user_password.
        UpdateWordRegisterValue(image, AcadieR0RegisterList.AcadieR0.USER_PASSWORD, password)
        AcadiaR1RegisterMapUC.WriteConfigFile(fileName, Device(deviceIndex).PartNumber, image)
    End Sub

    Private Sub btnSaveRegisters_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveRegisters.Click
        ' Families other than AcadieR0 skip the prompt and save the buffer's own password.
        Dim password As Integer = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.USER_PASSWORD)
        If Device(SelectedDeviceIndex).Family = "AcadieR0" Then
            Dim frmPassword As New AcadieR0RegMapPassword("User Password =  0x" & Hex(password).PadLeft(4, "0"c))
            frmPassword.txtPassword.Text = Hex(password).PadLeft(4, "0"c)
            If frmPassword.ShowDialog <> DialogResult.OK Then Exit Sub
            Try
                ' The text is parsed as hex and cut to 16 bits: "1ABCD" gives &H1ABCD And &HFFFF =
                ' &HABCD. Text that cannot be parsed aborts the save.
                password = CInt("&H" & frmPassword.txtPassword.Text) And &HFFFF
            Catch ex As Exception
                MsgBox("Invalid password")
                Exit Sub
            End Try
        End If
        Dim fileName As String = AcadiaR1RegisterMapUC.AskConfigFileName(recentlyLoadedRegMap)
        ' Nothing means the user cancelled the save prompt.
        If fileName IsNot Nothing Then
            SaveAcadieR0ConfigFile(SelectedDeviceIndex, fileName, password)
            recentlyLoadedRegMap = fileName
            Device(SelectedDeviceIndex).ConfigFile = fileName
        End If
    End Sub

    Private Sub btnSaveHexFile_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveHexFile.Click
        AcadiaR1RegisterMapUC.SaveHexFile()
    End Sub

    ''' <summary>
    ''' Decodes package_config (0x5A [3:0]) into the pin functions, and writes the chosen ones back.
    ''' </summary>
    Private Sub btnPackageConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPackageConfig.Click
        Dim value As Integer = GetWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.PACKAGE_CONFIG)
        ' The current value is passed to the dialog as Int2Bin(value, 4) together with the part
        ' number.
        Dim frmPackage As New AcadieR0PackageConfigSettings(Device(SelectedDeviceIndex).PartNumber, Int2Bin(value, 4))
        If frmPackage.ShowDialog = DialogResult.OK Then
            value = frmPackage.SaveSettings(Device(SelectedDeviceIndex).PartNumber)
            ' OK alone is not enough: the value is applied only when the dialog reports
            ' savedSuccess.
            If frmPackage.savedSuccess Then
                UpdateWordRegisterValue(SelectedDeviceIndex, AcadieR0RegisterList.AcadieR0.PACKAGE_CONFIG, value)
                If IsOnline() Then
                    ' As with the tree write, the buffer changes first and any negative I2C result
                    ' is shown as -2.
                    ShowResult(If(i2cWriteWord(AcadieR0RegisterList.AcadieR0.PACKAGE_CONFIG.Address) < 0, -2, 0))
                Else
                    Device(SelectedDeviceIndex).InSync = False
                End If
                ShowSync()
                RefreshRegMap()
            End If
        End If
        ' Disposed on every path, including cancel and a failed save.
        frmPackage.Dispose()
    End Sub

    ''' <summary>
    ''' Writes the FT2 register set of the image (WriteTahoeDevice) to the chip.
    ''' </summary>
    Private Sub btnWriteFT2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWriteFT2.Click
        If IsOnline() Then
            WriteTahoeDevice(SelectedDeviceIndex)
            ShowResult(0)
        Else
            ' Offline, only the status text turns red; the buffer and sync state are left alone.
            tssMessage.Text = "I2C connection is not ready"
            tssMessage.ForeColor = Color.Red
        End If
    End Sub
#End Region

#Region "Standard configurations and help"
    Private Sub btnLoadStandard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadStandard.Click
        ' The menu opens at the button's top-left corner.
        cmsStandardDesign.Show(btnLoadStandard, 0, 0)
    End Sub

    Private Sub tsmIR35207Std31VDDQVPP_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmIR35207Std31VDDQVPP.Click
        ' Each menu handler stores its table in standardFile and then loads it, and the four
        ' handlers follow the same pattern.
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
        ' Standard designs go through ApplyImage, so they get the same buffer copy, sync handling
        ' and AutoWrite path as a loaded config file.
        ApplyImage(AcadiaR1RegisterMapUC.StandardImage(standardFile))
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpToolStripMenuItem.Click
        ' The help form is shown modeless, so the page stays usable while it is open.
        Dim frmHelpMTP As New HelpMTP("Common")
        frmHelpMTP.Show()
    End Sub
#End Region

End Class
