Imports System.IO
''' <summary>
''' Register map of a Katahdin device: the 256-register grid of the device image, the register tree
''' built from the family's field table (KatahdinDesignerReg), field and register read/write, read
''' and write of all registers, and 3-column config files. Offline every change goes to
''' Device(SelectedDeviceIndex).Buffer only; with the dongle up it is written to the chip as well.
''' M2RegisterMapUC reuses it with the M2 table and regions.
''' </summary>
Partial Public Class KatahdinRegisterMapUC

    Protected reg(,) As String
    Private regHashTable As New Hashtable
    Private trvIndex As Integer
    Private recentlyLoadedRegMap As String = ""
    Private lblRegisterMap(255) As Label

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        AddRegisterMap()
        reg = RegisterTable()
        AddRegTreeNode()
    End Sub

#Region "Family"
    ''' <summary>
    ''' The family's field table: scope, group, display name, field name, address, offset from the
    ''' MSB, width, description.
    ''' </summary>
    Protected Overridable Function RegisterTable() As String(,)
        Return KatahdinRegisterDesigner.KatahdinDesignerReg
    End Function

    ''' <summary>
    ''' Address column of a table row; the Katahdin table holds it in hex.
    ''' </summary>
    Protected Overridable Function RowAddress(ByVal row As Integer) As Integer
        Return CInt("&H" & reg(row, 4))
    End Function

    ''' <summary>
    ''' Colour of the MTP region an address belongs to.
    ''' </summary>
    Protected Overridable Function RegionColor(ByVal address As Integer) As Color
        Select Case address
            Case 0 To Katahdin.MtpTrimEnd
                Return Color.Khaki
            Case Katahdin.MtpUserStart To Katahdin.MtpUserEnd
                Return Color.PeachPuff
            Case Katahdin.MtpMfrStart To Katahdin.MtpMfrEnd
                Return Color.LightBlue
            Case Katahdin.MtpReadOnlyStart To Katahdin.MtpReadOnlyEnd
                Return Color.BurlyWood
            Case Katahdin.MtpReadWriteStart To Katahdin.MtpReadWriteEnd
                Return Color.LightSteelBlue
            Case Katahdin.MtpUserReadOnlyStart To Katahdin.MtpUserReadOnlyEnd
                Return Color.BurlyWood
        End Select
        Return Color.WhiteSmoke
    End Function
#End Region

    ''' <summary>
    ''' The field of a table row as a register descriptor, for GetRegisterValue/UpdateRegisterValue.
    ''' </summary>
    Private Function RowRegister(ByVal row As Integer) As stRegisterList
        Return New stRegisterList(reg(row, 3), RowAddress(row), CInt(reg(row, 5)), CInt(reg(row, 6)))
    End Function

    Private Function LinkUp() As Boolean
        Return Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk
    End Function

    Public Sub RefreshRegMap()
        For i As Integer = 0 To 255
            lblRegisterMap(i).Text = Device(SelectedDeviceIndex).Buffer(i)
            lblRegisterMap(i).BackColor = RegionColor(i)
        Next
    End Sub

    Private Sub RegisterMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Not (UsbOk And LinkUp() And OnlineMode) Then Device(SelectedDeviceIndex).InSync = False
        ShowSync()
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
    ''' Shows the result of a dongle transfer: 0 ready, -1 no USB, anything else no answer.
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
                lblComponentTemp.Name = "lblRegisterMap" & ((i * 16) + j).ToString()
                lblComponentTemp.Tag = (i * 16) + j
                lblComponentTemp.TextAlign = ContentAlignment.MiddleCenter
                AddHandler lblComponentTemp.Click, AddressOf RegisterMap_Click
                lblRegisterMap((i * 16) + j) = lblComponentTemp
                Controls.Add(lblComponentTemp)
            Next
        Next
    End Sub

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

    ''' <summary>
    ''' One top-level node per group (column 1) holding the display names (column 2); rows of a
    ''' group are adjacent in the table. regHashTable maps each name to its row.
    ''' </summary>
    Public Sub AddRegTreeNode()
        trvRegister.Nodes.Clear()
        trvRegister.BeginUpdate()
        regHashTable.Clear()
        For regCount As Integer = 0 To reg.GetLength(0) - 1
            If regCount = 0 OrElse reg(regCount, 1) <> reg(regCount - 1, 1) Then trvRegister.Nodes.Add(reg(regCount, 1))
            trvRegister.Nodes(trvRegister.Nodes.Count - 1).Nodes.Add(reg(regCount, 2))
            regHashTable(reg(regCount, 2)) = regCount
        Next
        trvRegister.EndUpdate()
    End Sub

    Private Sub trvRegister_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles trvRegister.MouseDown
        ' A click on the node already selected still raises AfterSelect and reloads it.
        trvRegister.SelectedNode = Nothing
    End Sub

    Private Sub trvRegister_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvRegister.AfterSelect
        If trvRegister.SelectedNode Is Nothing OrElse trvRegister.SelectedNode.Level = 0 Then Exit Sub
        trvIndex = CInt(regHashTable(trvRegister.SelectedNode.Text))
        btnTreeRead.Enabled = True
        btnTreeWrite.Enabled = True
        lblRegName.Text = reg(trvIndex, 3)
        lblTreeAddress.Text = "x" & Hex(RowAddress(trvIndex)) & " [" & (7 - CInt(reg(trvIndex, 5))).ToString & ":" & (8 - CInt(reg(trvIndex, 5)) - CInt(reg(trvIndex, 6))).ToString & "]"
        nudTreeValue.Minimum = 0
        nudTreeValue.Maximum = CDec(Math.Pow(2, CInt(reg(trvIndex, 6))) - 1)
        txtTreeDescription.Text = reg(trvIndex, 7)
        ShowTreeValue()
    End Sub

    ''' <summary>
    ''' Shows the selected field's value from the device image.
    ''' </summary>
    Private Sub ShowTreeValue()
        Dim value As Integer = GetRegisterValue(SelectedDeviceIndex, RowRegister(trvIndex))
        nudTreeValue.Value = Math.Min(value, nudTreeValue.Maximum)
        lblValueHex.Text = "x" & Hex(value)
        txtRegisterDecoder.Text = "Register x" & Hex(RowAddress(trvIndex)).PadLeft(2, "0") & " = x" & Device(SelectedDeviceIndex).Buffer(RowAddress(trvIndex))
    End Sub

    Private Sub nudTreeValue_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTreeValue.ValueChanged
        lblValueHex.Text = "x" & Hex(CInt(nudTreeValue.Value))
    End Sub

    Private Sub btnTreeRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTreeRead.Click
        ReadRegister(RowAddress(trvIndex))
        ShowTreeValue()
    End Sub

    ''' <summary>
    ''' Merges the value into the selected field of the image, then writes its register.
    ''' </summary>
    Private Sub btnTreeWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnTreeWrite.Click
        UpdateRegisterValue(RowRegister(trvIndex), CInt(nudTreeValue.Value))
        WriteRegister(RowAddress(trvIndex))
        ShowTreeValue()
    End Sub

    Private Sub btnReadRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegister.Click
        Dim address As Integer = CInt("&H" & txtRegisterAddress.Text)
        ReadRegister(address)
        txtRegisterData.Text = Device(SelectedDeviceIndex).Buffer(address)
    End Sub

    Private Sub btnWriteRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteRegister.Click
        Dim address As Integer = CInt("&H" & txtRegisterAddress.Text)
        Device(SelectedDeviceIndex).Buffer(address) = CInt("&H" & txtRegisterData.Text).ToString("X2")
        WriteRegister(address)
    End Sub

    ''' <summary>
    ''' Reads one register from the chip into the image when the link is up, and shows it.
    ''' </summary>
    Public Sub ReadRegister(ByVal address As Integer)
        Dim result As Integer = 0
        If LinkUp() Then result = I2cReadRegister(address)
        ShowResult(result)
        ShowRegister(address)
    End Sub

    ''' <summary>
    ''' Writes one register of the image to the chip when the link is up, and shows it.
    ''' </summary>
    Public Sub WriteRegister(ByVal address As Integer)
        Dim result As Integer = 0
        If LinkUp() Then result = i2cWriteRegister(address)
        ShowResult(result)
        ShowRegister(address)
        UpdatePhaseCount(SelectedDeviceIndex)
        UpdateDeviceMode(SelectedDeviceIndex)
        UpdateVRMode(SelectedDeviceIndex)
    End Sub

    Private Sub ShowRegister(ByVal address As Integer)
        If lblRegisterMap(address).Text <> Device(SelectedDeviceIndex).Buffer(address) Then
            lblRegisterMap(address).Text = Device(SelectedDeviceIndex).Buffer(address)
            lblRegisterMap(address).BackColor = Color.YellowGreen
        End If
    End Sub

    ''' <summary>
    ''' Shows the image, marking in YellowGreen the registers that differ from what was shown.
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

    Private Sub btnReadAllRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadAllRegister.Click
        ShowResult(ReadAllRegisters())
        ShowChanges()
        ShowSync()
    End Sub

    Private Sub btnWriteAllRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteAllRegister.Click
        ShowResult(WriteAllRegisters())
        ShowSync()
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

    ''' <summary>
    ''' Writes the image as a 3-column config file: address, data and mask in hex, one register a
    ''' line.
    ''' </summary>
    Public Shared Sub SaveConfigFile(ByVal deviceIndex As Integer, ByVal fileName As String)
        Using sw As New StreamWriter(fileName)
            For address As Integer = 0 To 255
                sw.WriteLine(Hex(address).PadLeft(2, "0") & " " & Device(deviceIndex).Buffer(address) & " FF")
            Next
        End Using
        Device(deviceIndex).ConfigFile = fileName
    End Sub

    ''' <summary>
    ''' Loads a 3-column config file into the image; lines starting with "//" are comments. Nothing
    ''' changes when a line can't be read.
    ''' </summary>
    Public Shared Function LoadConfigFile(ByVal deviceIndex As Integer, ByVal fileName As String) As Boolean
        Dim regmap() As String = CType(Device(deviceIndex).Buffer.Clone, String())
        Try
            For Each lineTxt As String In File.ReadAllLines(fileName)
                If lineTxt.Trim = "" OrElse lineTxt.StartsWith("//") Then Continue For
                Dim items() As String = lineTxt.Trim.Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                regmap(CInt("&H" & items(0))) = CInt("&H" & items(1)).ToString("X2")
            Next
        Catch ex As Exception
            Return False
        End Try
        For address As Integer = 0 To 255
            Device(deviceIndex).Buffer(address) = regmap(address)
        Next
        Device(deviceIndex).ConfigFile = fileName
        Return True
    End Function

    Private Sub btnSaveConfigFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveConfigFile.Click
        Dim dlgSaveFile As New SaveFileDialog
        dlgSaveFile.DefaultExt = "txt"
        dlgSaveFile.Filter = "3-Column Config File (*.txt)|*.txt"
        dlgSaveFile.Title = "Save File"
        If recentlyLoadedRegMap <> "" Then dlgSaveFile.FileName = recentlyLoadedRegMap
        If dlgSaveFile.ShowDialog() = DialogResult.OK Then
            SaveConfigFile(SelectedDeviceIndex, dlgSaveFile.FileName)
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
            If LoadConfigFile(SelectedDeviceIndex, dlgOpenFile.FileName) Then
                recentlyLoadedRegMap = dlgOpenFile.FileName
                Device(SelectedDeviceIndex).InSync = False
                If AutoWrite And OnlineMode Then ShowResult(WriteAllRegisters())
                ShowChanges()
                ShowSync()
            Else
                MsgBox("Invalid config file.")
            End If
        End If
        dlgOpenFile.Dispose()
    End Sub

End Class
