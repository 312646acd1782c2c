Imports System.IO

''' <summary>
''' Register map of the Rocky family (IRPS5401): a tree of the register fields of the designer table
''' (section, category, name, field, word address, first bit, width, help), a word read/write by
''' address, read/write of the whole image and load/save of a config file. The image is
''' Device(SelectedDeviceIndex).Buffer (6144 bytes, two per word, low byte at the even address);
''' offline only the image changes, online the chip is read and written through UsbCommandModule.
''' </summary>
Public Class RockyRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents chkExpandAll As New CheckBox
    Friend WithEvents trvRegister As New TreeView
    Friend WithEvents txtTreeDescription As New TextBox
    Friend WithEvents lblRegName As New Label
    Friend WithEvents lblTreeAddress As New Label
    Friend WithEvents nudTreeValue As New NumericUpDown
    Friend WithEvents btnTreeRead As New Button
    Friend WithEvents btnTreeWrite As New Button
    ''' <summary>
    ''' The address and data boxes and their buttons sit on this one panel, so RockyRegisterMapPolUC
    ''' can hide all word access by address by setting a single Visible flag.
    ''' </summary>
    Friend WithEvents pnlRegisterRW As New Panel
    Friend WithEvents txtRegisterAddress As New TextBox
    Friend WithEvents txtRegisterData As New TextBox
    Friend WithEvents btnReadRegister As New Button
    Friend WithEvents btnWriteRegister As New Button
    Friend WithEvents btnReadAllRegister As New Button
    Friend WithEvents btnWriteAllRegister As New Button
    Friend WithEvents btnLoadConfigFile As New Button
    Friend WithEvents btnSaveConfigFile As New Button
    Friend WithEvents tssMessage As New Label

    ''' <summary>
    ''' Field table: columns 0 section, 1 category, 2 display name, 3 field name, 4 word address,
    ''' 5 first bit (counted from bit 15), 6 width, 7 help.
    ''' </summary>
    Protected reg(,) As String
    ''' <summary>
    ''' Holds the last config or multi-image file loaded successfully; it is pre-filled in the open
    ''' dialog and stays empty until the first load.
    ''' </summary>
    Protected recentlyLoadedRegMap As String = ""

    ''' <summary>
    ''' Uses the designer's Rocky field table, so a plain instance always shows the full Rocky field
    ''' set.
    ''' </summary>
    Public Sub New()
        Me.New(RockyRegisterDesigner.RockyRegDesigner)
    End Sub

    ''' <summary>
    ''' Lets a derived control supply another table with the same eight columns. The order matters:
    ''' reg must be set before AddRegTreeNode reads it, and the controls must exist before the tree
    ''' is filled and RefreshRegMap writes to the labels.
    ''' </summary>
    Protected Sub New(ByVal registerTable As String(,))
        reg = registerTable
        AddControls()
        AddRegTreeNode()
        RefreshRegMap()
    End Sub

    Private Sub AddControls()
        ' All positions and sizes below are design pixels multiplied by the global scale factors.
        ' A factor of 0 is treated as 1, so the controls never collapse to zero size.
        Dim x As Single = GlobalVariables.Xscale, y As Single = GlobalVariables.Yscale
        If x = 0 Then x = 1
        If y = 0 Then y = 1
        Me.Size = New Size(705 * x, 605 * y)
        chkExpandAll.Text = "Expand All"
        chkExpandAll.Location = New Point(6 * x, 4 * y)
        trvRegister.Location = New Point(6 * x, 28 * y)
        trvRegister.Size = New Size(295 * x, 570 * y)
        trvRegister.HideSelection = False
        lblRegName.Location = New Point(310 * x, 28 * y)
        lblRegName.Size = New Size(390 * x, 20 * y)
        lblRegName.Font = New Font(Me.Font, FontStyle.Bold)
        lblTreeAddress.Location = New Point(310 * x, 52 * y)
        lblTreeAddress.Size = New Size(200 * x, 20 * y)
        nudTreeValue.Location = New Point(515 * x, 50 * y)
        nudTreeValue.Size = New Size(70 * x, 20 * y)
        btnTreeRead.Text = "Read"
        btnTreeRead.Location = New Point(590 * x, 48 * y)
        btnTreeRead.Size = New Size(52 * x, 23 * y)
        btnTreeWrite.Text = "Write"
        btnTreeWrite.Location = New Point(646 * x, 48 * y)
        btnTreeWrite.Size = New Size(52 * x, 23 * y)
        txtTreeDescription.Multiline = True
        txtTreeDescription.ReadOnly = True
        txtTreeDescription.ScrollBars = ScrollBars.Vertical
        txtTreeDescription.Location = New Point(310 * x, 80 * y)
        txtTreeDescription.Size = New Size(390 * x, 200 * y)
        pnlRegisterRW.Location = New Point(310 * x, 290 * y)
        pnlRegisterRW.Size = New Size(390 * x, 30 * y)
        pnlRegisterRW.Controls.Add(New Label With {.Text = "Address", .Location = New Point(0, 6 * y), .Size = New Size(50 * x, 18 * y)})
        txtRegisterAddress.Location = New Point(52 * x, 3 * y)
        txtRegisterAddress.Size = New Size(50 * x, 20 * y)
        txtRegisterAddress.Text = "0000"
        pnlRegisterRW.Controls.Add(New Label With {.Text = "Data", .Location = New Point(110 * x, 6 * y), .Size = New Size(40 * x, 18 * y)})
        txtRegisterData.Location = New Point(152 * x, 3 * y)
        txtRegisterData.Size = New Size(50 * x, 20 * y)
        btnReadRegister.Text = "Read"
        btnReadRegister.Location = New Point(215 * x, 1 * y)
        btnReadRegister.Size = New Size(80 * x, 23 * y)
        btnWriteRegister.Text = "Write"
        btnWriteRegister.Location = New Point(305 * x, 1 * y)
        btnWriteRegister.Size = New Size(80 * x, 23 * y)
        pnlRegisterRW.Controls.AddRange(New Control() {txtRegisterAddress, txtRegisterData, btnReadRegister, btnWriteRegister})
        Dim buttons() As Button = {btnReadAllRegister, btnWriteAllRegister, btnLoadConfigFile, btnSaveConfigFile}
        Dim texts() As String = {"Read All", "Write All", "Load Config File", "Save Config File"}
        ' The four image buttons sit on one row 99 scaled pixels apart: x = 310, 409, 508 and 607.
        ' With a width of 92, that leaves a 7 pixel gap between buttons.
        For i As Integer = 0 To 3
            buttons(i).Text = texts(i)
            buttons(i).Size = New Size(92 * x, 25 * y)
            buttons(i).Location = New Point((310 + i * 99) * x, 335 * y)
        Next
        tssMessage.Location = New Point(310 * x, 370 * y)
        tssMessage.Size = New Size(390 * x, 40 * y)
        Me.Controls.AddRange(New Control() {chkExpandAll, trvRegister, lblRegName, lblTreeAddress, nudTreeValue, btnTreeRead, btnTreeWrite,
                                            txtTreeDescription, pnlRegisterRW, btnReadAllRegister, btnWriteAllRegister, btnLoadConfigFile, btnSaveConfigFile, tssMessage})
    End Sub

    ''' <summary>
    ''' Builds the tree: one node per section, one per category below it, one per field (Tag = row).
    ''' </summary>
    Public Sub AddRegTreeNode()
        ' Section and category nodes are added with their name as key, so every row sharing a
        ' section or category lands under the same node. Sections and categories appear in the
        ' order of their first row. Field nodes have no key, so duplicate display names stay as
        ' separate nodes.
        trvRegister.BeginUpdate()
        trvRegister.Nodes.Clear()
        For m As Integer = 0 To reg.GetLength(0) - 1
            Dim section As TreeNode = If(trvRegister.Nodes.ContainsKey(reg(m, 0)), trvRegister.Nodes(reg(m, 0)), trvRegister.Nodes.Add(reg(m, 0), reg(m, 0)))
            Dim category As TreeNode = If(section.Nodes.ContainsKey(reg(m, 1)), section.Nodes(reg(m, 1)), section.Nodes.Add(reg(m, 1), reg(m, 1)))
            Dim field As TreeNode = category.Nodes.Add(reg(m, 2))
            ' Only field nodes carry a Tag (the table row). Section and category nodes keep Tag
            ' Nothing, which is why every handler checks Tag before using it.
            field.Tag = m
        Next
        trvRegister.EndUpdate()
    End Sub

    ''' <summary>
    ''' The register field of table row m.
    ''' </summary>
    Public Function FieldRegister(ByVal m As Integer) As stRegisterList
        ' Columns 4 to 6 are converted with CInt, so a row whose address, first bit or width is
        ' not numeric throws here. Every caller that shows or writes a field passes through this
        ' function.
        Return New stRegisterList(reg(m, 3), CInt(reg(m, 4)), CInt(reg(m, 5)), CInt(reg(m, 6)))
    End Function

    ''' <summary>
    ''' Shows the selected field again from the image.
    ''' </summary>
    Public Sub RefreshRegMap()
        ' Only re-displays the selected field; the tree itself is not rebuilt. With nothing
        ' selected, or with a section or category selected, only the message line can change.
        If trvRegister.SelectedNode IsNot Nothing AndAlso trvRegister.SelectedNode.Tag IsNot Nothing Then ShowField(CInt(trvRegister.SelectedNode.Tag))
        ' An empty ConfigFile leaves the message line as it was, so a status such as "Write done."
        ' is not overwritten.
        If Device(SelectedDeviceIndex).ConfigFile <> "" Then tssMessage.Text = "Config file: " & Device(SelectedDeviceIndex).ConfigFile
    End Sub

    Private Sub ShowField(ByVal m As Integer)
        Dim register As stRegisterList = FieldRegister(m)
        lblRegName.Text = reg(m, 2) & " (" & reg(m, 3) & ")"
        ' Converts the first bit (counted from bit 15) into a normal bit range. For example,
        ' offset 5 and width 3 give 15-5 = 10 and 16-5-3 = 8, shown as [10:8].
        lblTreeAddress.Text = "Word 0x" & Hex(register.Address).PadLeft(4, "0"c) & " [" & (15 - register.Offset).ToString & ":" & (16 - register.Offset - register.Length).ToString & "]"
        txtTreeDescription.Text = reg(m, 7)
        ' Maximum is set before Value because NumericUpDown rejects a Value above its Maximum.
        ' Moving from a 1 bit field to a 16 bit field would otherwise throw. Width 3 gives a
        ' maximum of 2^3-1 = 7.
        nudTreeValue.Maximum = CDec(2 ^ register.Length - 1)
        nudTreeValue.Value = GetWordRegisterValue(SelectedDeviceIndex, register)
    End Sub

    Private Sub trvRegister_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles trvRegister.AfterSelect
        If e.Node.Tag IsNot Nothing Then ShowField(CInt(e.Node.Tag))
    End Sub

    Private Sub chkExpandAll_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkExpandAll.CheckedChanged
        If chkExpandAll.Checked Then
            trvRegister.ExpandAll()
        Else
            trvRegister.CollapseAll()
        End If
    End Sub

    Private Sub btnTreeRead_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTreeRead.Click
        If trvRegister.SelectedNode Is Nothing OrElse trvRegister.SelectedNode.Tag Is Nothing Then Exit Sub
        Dim m As Integer = CInt(trvRegister.SelectedNode.Tag)
        ' Reads the whole word that holds the field. ShowField then extracts the field's bits from
        ' the updated image.
        i2cReadWord(SelectedDeviceIndex, FieldRegister(m).Address)
        ShowField(m)
    End Sub

    Private Sub btnTreeWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTreeWrite.Click
        If trvRegister.SelectedNode Is Nothing OrElse trvRegister.SelectedNode.Tag Is Nothing Then Exit Sub
        Dim register As stRegisterList = FieldRegister(CInt(trvRegister.SelectedNode.Tag))
        ' Puts the new field bits into the image word first. i2cWriteWord then sends that complete
        ' word, so the other fields in the same word keep their image values.
        UpdateWordRegisterValue(SelectedDeviceIndex, register, CInt(nudTreeValue.Value))
        ShowStatus(i2cWriteWord(register.Address), "Write")
    End Sub

    Private Sub btnReadRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReadRegister.Click
        Dim address As Integer
        If Not Integer.TryParse(txtRegisterAddress.Text, Globalization.NumberStyles.HexNumber, Nothing, address) Then Exit Sub
        ' Clearing bit 0 aligns the address to the even, low byte of its word. For example, "1235"
        ' becomes 0x1234.
        address = address And &HFFFE
        ' With a 6144 byte image, the highest accepted word address is 6142, so address + 1 is
        ' always a valid index.
        If address > Device(SelectedDeviceIndex).Buffer.Length - 2 Then Exit Sub
        i2cReadWord(SelectedDeviceIndex, address)
        ' The high byte is placed before the low byte, so the low byte at the even address ends up
        ' as the right-hand hex digits.
        txtRegisterData.Text = Device(SelectedDeviceIndex).Buffer(address + 1) & Device(SelectedDeviceIndex).Buffer(address)
        RefreshRegMap()
    End Sub

    Private Sub btnWriteRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWriteRegister.Click
        Dim address As Integer
        If Not Integer.TryParse(txtRegisterAddress.Text, Globalization.NumberStyles.HexNumber, Nothing, address) Then Exit Sub
        address = address And &HFFFE
        If address > Device(SelectedDeviceIndex).Buffer.Length - 2 Then Exit Sub
        Dim word As Integer
        If Not Integer.TryParse(txtRegisterData.Text, Globalization.NumberStyles.HexNumber, Nothing, word) Then Exit Sub
        ' Keeps 16 bits and pads the value to four hex digits. For example, "ABC" gives "0ABC":
        ' the low byte "BC" goes to the even address and "0A" to the odd one.
        Dim data As String = Hex(word And &HFFFF).PadLeft(4, "0"c)
        Device(SelectedDeviceIndex).Buffer(address) = data.Substring(2, 2)
        Device(SelectedDeviceIndex).Buffer(address + 1) = data.Substring(0, 2)
        ShowStatus(i2cWriteWord(address), "Write")
        RefreshRegMap()
    End Sub

    Private Sub ShowStatus(ByVal status As Integer, ByVal job As String)
        ' A status of 0 means success. Any other value is shown as it is, for example "Write
        ' failed (3).".
        tssMessage.Text = job & If(status = 0, " done.", " failed (" & status.ToString & ").")
    End Sub

    ''' <summary>
    ''' Reads the whole image from the chip (offline the image stays as it is). Returns the USB status.
    ''' </summary>
    Public Function ReadAllRegisters() As Integer
        Dim status As Integer
        ' RockyR2 has its own whole-image read; every other family uses the generic Rocky read.
        ' Whole-image writes go through a single routine for every family.
        If Device(SelectedDeviceIndex).Family = "RockyR2" Then
            status = i2cReadRockyR2Device()
        Else
            status = i2cReadRockyDevice()
        End If
        RefreshRegMap()
        Return status
    End Function

    ''' <summary>
    ''' Writes the whole image to the chip. Returns the USB status.
    ''' </summary>
    Public Function WriteAllRegisters() As Integer
        Return i2cWriteRockyDevice()
    End Function

    Private Sub btnReadAllRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReadAllRegister.Click
        ShowStatus(ReadAllRegisters(), "Read All")
    End Sub

    Private Sub btnWriteAllRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWriteAllRegister.Click
        ShowStatus(WriteAllRegisters(), "Write All")
    End Sub

    ''' <summary>
    ''' Reads a config file ("//" comment lines, then one "ADDR DATA" line per byte, both hex) into
    ''' regmap. Returns False when the file can't be read.
    ''' </summary>
    Public Shared Function ReadConfigFile(ByVal fileName As String, ByVal regmap() As String) As Boolean
        Try
            For Each line As String In File.ReadAllLines(fileName)
                ' Blank lines are skipped after trimming. A comment is only recognised when "//"
                ' starts the untrimmed line.
                If line.Trim = "" OrElse line.StartsWith("//") Then Continue For
                Dim items() As String = line.Trim.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                ' Both columns are hex, and missing or bad values throw. The Catch then turns that
                ' into a False result, possibly after earlier lines were already stored in regmap.
                Dim address As Integer = CInt("&H" & items(0))
                ' Addresses past the end of regmap are ignored. Data is normalised to two
                ' upper-case digits, so "a" is stored as "0A".
                If address <= regmap.Length - 1 Then regmap(address) = items(1).PadLeft(2, "0"c).ToUpper
            Next
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Writes the image of device deviceIndex as a config file; a userPassword of 0 or more goes into
    ''' the file's user_password word (RockyR2), the device image keeps its own.
    ''' </summary>
    Public Shared Sub WriteConfigFile(ByVal deviceIndex As Integer, ByVal fileName As String, Optional ByVal userPassword As Integer = -1)
        ' The clone lets the password be overridden in the saved file without touching the device
        ' image.
        Dim image() As String = CType(Device(deviceIndex).Buffer.Clone, String())
        If userPassword >= 0 Then UpdateWordRegisterValue(image, USER_PASSWORD, userPassword)
        Using sw As New StreamWriter(fileName)
            sw.WriteLine("// Device Family : " & Device(deviceIndex).Family)
            sw.WriteLine("// Part Number : " & Device(deviceIndex).PartNumber)
            ' The date uses the en-US "G" format, so the header looks the same whatever the
            ' machine's culture.
            sw.WriteLine("// Created Date : " & Date.Now.ToString("G", Globalization.CultureInfo.CreateSpecificCulture("en-us")))
            For address As Integer = 0 To image.Length - 1
                ' One "AAAA DD" line per byte, written after the "//" header. This is exactly the
                ' layout ReadConfigFile parses, so saved files load back unchanged.
                sw.WriteLine(Hex(address).PadLeft(4, "0"c) & " " & image(address))
            Next
        End Using
        Device(deviceIndex).ConfigFile = fileName
    End Sub

    ''' <summary>
    ''' Loads a config file into the image of device deviceIndex; True when it was read.
    ''' </summary>
    Public Shared Function LoadConfigFile(ByVal deviceIndex As Integer, ByVal fileName As String) As Boolean
        ' ReadConfigFile fills a copy, so a file that fails halfway leaves the device image
        ' untouched. Addresses missing from the file keep their previous values.
        Dim regmap() As String = CType(Device(deviceIndex).Buffer.Clone, String())
        If Not ReadConfigFile(fileName, regmap) Then Return False
        ' Copies element by element into the existing Buffer array instead of replacing it, so the
        ' device keeps the same array object.
        For address As Integer = 0 To regmap.Length - 1
            Device(deviceIndex).Buffer(address) = regmap(address)
        Next
        Device(deviceIndex).ConfigFile = fileName
        Return True
    End Function

    ''' <summary>
    ''' The RockyR2 user_password word (0x3A [15:0]).
    ''' </summary>
    Friend Shared ReadOnly USER_PASSWORD As New stRegisterList("user_password", 58, 0, 16)

    ''' <summary>
    ''' Reads the images of a multi-image config file (as the RockyR2 MIC generator writes it: a
    ''' "[Image NN]" line, a "Config File : name" line, then 384 lines of 16 hex bytes), keyed by image
    ''' number; the name is item 6144 of each image.
    ''' </summary>
    Public Shared Function ReadMicImages(ByVal fileName As String) As SortedDictionary(Of Integer, String())
        Dim images As New SortedDictionary(Of Integer, String())
        Dim lines() As String = File.ReadAllLines(fileName)
        For n As Integer = 0 To lines.Length - 1
            If Not lines(n).StartsWith("[Image ") Then Continue For
            ' The array has 6145 elements: 384 rows of 16 bytes fill indexes 0 to 6143, and index
            ' 6144 holds the image name.
            Dim image(6144) As String
            ' "Config File : " is 14 characters long, so Substring(14) keeps only the name.
            ' Without that line the name is empty.
            image(6144) = If(lines(n + 1).StartsWith("Config File : "), lines(n + 1).Substring(14), "")
            For row As Integer = 0 To 383
                ' Data rows start two lines after the header. Bytes must be separated by single
                ' spaces because empty entries are not removed.
                Dim bytes() As String = lines(n + 2 + row).Split(" "c)
                For k As Integer = 0 To 15
                    image(row * 16 + k) = bytes(k)
                Next
            Next
            ' "[Image " is 7 characters long, so characters 7 and 8 give the number; "[Image 03]"
            ' gives key 3. A repeated number replaces the earlier image. Any exception from a
            ' short or malformed file goes to the caller.
            images(CInt(lines(n).Substring(7, 2))) = image
        Next
        Return images
    End Function

    ''' <summary>
    ''' Lets the user pick one image of a multi-image config file and loads it into the image.
    ''' </summary>
    Private Sub LoadMicImage(ByVal fileName As String)
        Dim images As SortedDictionary(Of Integer, String())
        Try
            images = ReadMicImages(fileName)
        Catch ex As Exception
            ' A file that throws while parsing is treated like a file with no images, and the same
            ' corrupted message is shown.
            images = New SortedDictionary(Of Integer, String())
        End Try
        If images.Count = 0 Then
            MsgBox("The config file is corrupted!", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Dim selector As New RockyR2R2MicFileSelector
        For Each image As KeyValuePair(Of Integer, String()) In images
            ' The SortedDictionary lists images in ascending key order, so each combo entry's
            ' position matches the position used by images.Values below.
            selector.cboConfigSelector.Items.Add(image.Key.ToString & " " & image.Value(6144))
        Next
        selector.ShowDialog()
        ' Takes the image at the chosen list position, not the one with that image number.
        Dim chosen() As String = images.Values(selector.SelectedMicIndex)
        selector.Dispose()
        ' The bound stops at 6143, so the name element is never copied. Using the buffer length
        ' also keeps a smaller buffer from overflowing.
        For address As Integer = 0 To Math.Min(6143, Device(SelectedDeviceIndex).Buffer.Length - 1)
            Device(SelectedDeviceIndex).Buffer(address) = chosen(address)
        Next
        Device(SelectedDeviceIndex).ConfigFile = fileName
        recentlyLoadedRegMap = fileName
        RefreshRegMap()
    End Sub

    Private Sub btnLoadConfigFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLoadConfigFile.Click
        Dim dlgOpenFile As New OpenFileDialog
        dlgOpenFile.DefaultExt = "txt"
        dlgOpenFile.Filter = "Config File (*.txt)|*.txt|Multi-Image Config files (*.mic)|*.mic|All files (*.*)|*.*"
        dlgOpenFile.Title = "Open File"
        If recentlyLoadedRegMap <> "" Then dlgOpenFile.FileName = recentlyLoadedRegMap
        If dlgOpenFile.ShowDialog() = DialogResult.OK Then
            ' The extension check ignores case, so ".MIC" files also take the multi-image path.
            If dlgOpenFile.FileName.ToLower.EndsWith(".mic") Then
                LoadMicImage(dlgOpenFile.FileName)
            ElseIf LoadConfigFile(SelectedDeviceIndex, dlgOpenFile.FileName) Then
                recentlyLoadedRegMap = dlgOpenFile.FileName
                RefreshRegMap()
                ' And evaluates both flags; the whole image is only sent to the chip when
                ' auto-write and online mode are both on.
                If AutoWrite And OnlineMode Then ShowStatus(WriteAllRegisters(), "Write All")
            Else
                MsgBox("Invalid config file.")
            End If
        End If
        dlgOpenFile.Dispose()
    End Sub

    Private Sub btnSaveConfigFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSaveConfigFile.Click
        Dim dlgSaveFile As New SaveFileDialog
        dlgSaveFile.DefaultExt = "txt"
        dlgSaveFile.Filter = "Config File (*.txt)|*.txt|All files (*.*)|*.*"
        dlgSaveFile.OverwritePrompt = True
        dlgSaveFile.Title = "Save File"
        Dim password As Integer = -1
        ' Only RockyR2 asks for a password. For other families it stays -1, and WriteConfigFile
        ' leaves the image's word unchanged.
        If Device(SelectedDeviceIndex).Family = "RockyR2" Then
            password = GetWordRegisterValue(SelectedDeviceIndex, USER_PASSWORD)
            Dim frmPassword As New RockyR2RegMapPassword("User Password =  0x")
            ' The dialog starts with the image's current password as four hex digits, for example
            ' 0x1F shown as "001F".
            frmPassword.txtPassword.Text = Hex(password).PadLeft(4, "0"c)
            If frmPassword.ShowDialog <> DialogResult.OK Then Exit Sub
            Try
                ' Text that is not hex throws and is reported as an invalid password. The mask
                ' keeps 16 bits, so "1FFFF" is saved as 0xFFFF.
                password = CInt("&H" & frmPassword.txtPassword.Text) And &HFFFF
            Catch ex As Exception
                MsgBox("Invalid password")
                Exit Sub
            End Try
        End If
        ' The password is asked for before the file name, so cancelling the password dialog saves
        ' nothing.
        If dlgSaveFile.ShowDialog() = DialogResult.OK Then
            WriteConfigFile(SelectedDeviceIndex, dlgSaveFile.FileName, password)
            tssMessage.Text = "Saved " & dlgSaveFile.FileName
        End If
        dlgSaveFile.Dispose()
    End Sub

End Class
