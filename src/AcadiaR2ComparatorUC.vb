' Shows a 3072-byte register map as a 192-row grid of 16-bit words, and fills it from three
' sources: a live device read into the selected device's buffer, a text config file written into
' that buffer, or one image picked from a multi-image .mic file. The constructor builds the grid
' and then runs two coloring passes that tint each cell by register region. Every fill path reruns
' both passes, which also clears earlier highlights. Loading a config file compares the new buffer
' against what the grid already shows and marks the words that changed. The shared state is the
' grid text, Device(SelectedDeviceIndex).Buffer and the status strip on AcadiaR2Comparator.
Imports System.IO

Public Class AcadiaR2ComparatorUC

    ''' <summary>
    ''' Full path of the last config file opened, used to preselect its folder and name the next
    ''' time the dialog opens.
    ''' </summary>
    Private RecentlyLoadedRegMap As String
    ''' <summary>
    ''' Byte values as two-character hex strings for up to 16 images (index 0 to 15), each covering
    ''' 3072 byte addresses; it is kept between .mic loads.
    ''' </summary>
    Private ConfigData(15, 3071) As String

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        AddRegisterMap()
        ' The common-page pass must follow AddRegisterMap, because it styles cells that only exist
        ' once the rows have been added.
        ColorComRegmapR1()
        ColorLoopRegmapR1()
    End Sub

    ''' <summary>
    ''' Builds one label column plus eight word columns, and 192 rows of 16 bytes each, which gives
    ''' 3072 byte addresses matching the buffer range used elsewhere.
    ''' </summary>
    Private Sub AddRegisterMap()
        Dim Column As DataGridViewTextBoxColumn
        Dim i, j As Integer

        Column = New DataGridViewTextBoxColumn()
        ' Widths and heights are multiplied by Xscale and Yscale so the grid follows the form's
        ' scaling.
        Column.Width = 43 * Xscale
        Column.SortMode = DataGridViewColumnSortMode.NotSortable
        Column.Name = "Base16"
        dgvRegisterMap.Columns.Add(Column)
        Column.HeaderText = ""

        For i = 0 To &HE Step 2
            Column = New DataGridViewTextBoxColumn()
            Column.SortMode = DataGridViewColumnSortMode.NotSortable
            Column.Width = 46 * Xscale
            Column.Name = "A" + i.ToString

            dgvRegisterMap.Columns.Add(Column)
            ' Each header names the two byte offsets in its word, high byte first, giving "1:0",
            ' "3:2" up to "F:E".
            Column.HeaderText = Hex(i + 1) & ":" & Hex(i)
            Column.HeaderCell.Style.Font = New Font("Arial", 10, FontStyle.Bold)
        Next i

        For i = 0 To &HBF
            ' The row label is the row's base byte address in hex, padded to four digits; for
            ' example, row 191 gives 191*16 = 3056 = "0BF0".
            dgvRegisterMap.Rows.Add(Hex(i * 16).ToString.PadLeft(4, "0"))
            dgvRegisterMap.Rows(i).Height = 20 * Yscale
        Next i

        dgvRegisterMap.Columns(0).DefaultCellStyle.Font = New Font("Arial", 9, FontStyle.Bold)
        dgvRegisterMap.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        For i = 0 To &HBF
            dgvRegisterMap.Rows(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

            For j = 1 To 8
                ' Cells start as "0000" so the config-file comparison has a value to compare
                ' against before any read.
                dgvRegisterMap.Item(j, i).Value = "0000"
            Next

        Next i
    End Sub

    ''' <summary>
    ''' Colors rows 0 to 63, the common page of 1024 bytes, by the byte offset of each word's low
    ''' byte.
    ''' </summary>
    Private Sub ColorComRegmapR1()
        Dim Val As Integer
        For i = 0 To &H3F
            For j = 1 To 8
                ' Column j is 1-based, so the low-byte offset is i*16 + (j-1)*2; for example, row
                ' 2, column 3 gives 32 + 6 - 2 = 36 (&H24).
                Val = i * 16 + j * 2 - 2
                ' Case Is tests are tried top to bottom and the first match wins, so the region
                ' bounds must rise in this order; offsets falling between one region's end and the
                ' next start get WhiteSmoke. Offsets above &HFF that match no region are labelled
                ' PMBus.
                Select Case Val
                    Case Is <= AcadiaR2.ComCnfgEnd
                        dgvRegisterMap.Item(j, i).Style.BackColor = Color.Aquamarine
                        dgvRegisterMap.Item(j, i).ToolTipText = "Configuration Registers"
                    Case Is < AcadiaR2.ComTrimStart
                        dgvRegisterMap.Item(j, i).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaR2.ComTrimEnd
                        dgvRegisterMap.Item(j, i).Style.BackColor = Color.Khaki
                        dgvRegisterMap.Item(j, i).ToolTipText = "Trim Registers"
                    Case Is < AcadiaR2.ComUserStart
                        dgvRegisterMap.Item(j, i).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaR2.ComUserEnd
                        dgvRegisterMap.Item(j, i).Style.BackColor = Color.PeachPuff
                        dgvRegisterMap.Item(j, i).ToolTipText = "User Registers"
                    Case Is < AcadiaR2.ComROStart
                        dgvRegisterMap.Item(j, i).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaR2.ComROEnd
                        dgvRegisterMap.Item(j, i).Style.BackColor = Color.BurlyWood
                        dgvRegisterMap.Item(j, i).ToolTipText = "Read Only Registers"
                    Case Is < AcadiaR2.ComRWStart
                        dgvRegisterMap.Item(j, i).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaR2.ComRWEnd
                        dgvRegisterMap.Item(j, i).Style.BackColor = Color.LightSteelBlue
                        dgvRegisterMap.Item(j, i).ToolTipText = "Read/Write Registers"
                    Case Is < AcadiaR2.ComUserROStart
                        dgvRegisterMap.Item(j, i).Style.BackColor = Color.WhiteSmoke
                    Case Is <= AcadiaR2.ComUserROEnd
                        dgvRegisterMap.Item(j, i).Style.BackColor = Color.BurlyWood
                        dgvRegisterMap.Item(j, i).ToolTipText = "User Read Only Registers"
                    Case Is <= &HFF
                        dgvRegisterMap.Item(j, i).Style.BackColor = Color.WhiteSmoke
                    Case Else
                        dgvRegisterMap.Item(j, i).Style.BackColor = Color.LightSteelBlue
                        dgvRegisterMap.Item(j, i).ToolTipText = "PMBus Registers"
                End Select
            Next
        Next
    End Sub

    ''' <summary>
    ''' Colors two loop pages, rows 64 to 127 and 128 to 191, using the same offset-within-page rule
    ''' as the common pass, with loop region bounds and no configuration region.
    ''' </summary>
    Private Sub ColorLoopRegmapR1()
        Dim Val As Integer
        For i = 1 To 2
            For j = 0 To &H3F
                For k = 1 To 8
                    Val = j * 16 + k * 2 - 2
                    Select Case Val
                        Case Is <= AcadiaR2.LoopTrimEnd
                            ' The row is i*64 + j, so i = 1 maps to rows 64 to 127 and i = 2 to
                            ' rows 128 to 191.
                            dgvRegisterMap.Item(k, i * 64 + j).Style.BackColor = Color.Khaki
                            dgvRegisterMap.Item(k, i * 64 + j).ToolTipText = "Trim Registers"
                        Case Is < AcadiaR2.LoopUserStart
                            dgvRegisterMap.Item(k, i * 64 + j).Style.BackColor = Color.WhiteSmoke
                        Case Is <= AcadiaR2.LoopUserEnd
                            dgvRegisterMap.Item(k, i * 64 + j).Style.BackColor = Color.PeachPuff
                            dgvRegisterMap.Item(k, i * 64 + j).ToolTipText = "User Registers"
                        Case Is < AcadiaR2.LoopROStart
                            dgvRegisterMap.Item(k, i * 64 + j).Style.BackColor = Color.WhiteSmoke
                        Case Is <= AcadiaR2.LoopROEnd
                            dgvRegisterMap.Item(k, i * 64 + j).Style.BackColor = Color.BurlyWood
                            dgvRegisterMap.Item(k, i * 64 + j).ToolTipText = "Read Only Registers"
                        Case Is < AcadiaR2.LoopRWStart
                            dgvRegisterMap.Item(k, i * 64 + j).Style.BackColor = Color.WhiteSmoke
                        Case Is <= AcadiaR2.LoopRWEnd
                            dgvRegisterMap.Item(k, i * 64 + j).Style.BackColor = Color.LightSteelBlue
                            dgvRegisterMap.Item(k, i * 64 + j).ToolTipText = "Read/Write Registers"
                        Case Is <= &HFF
                            dgvRegisterMap.Item(k, i * 64 + j).Style.BackColor = Color.WhiteSmoke
                        Case Else
                            dgvRegisterMap.Item(k, i * 64 + j).Style.BackColor = Color.LightSteelBlue
                            dgvRegisterMap.Item(k, i * 64 + j).ToolTipText = "PMBus Registers"
                    End Select
                Next
            Next
        Next
    End Sub

    Private Sub btnReadRegisters_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadRegisters.Click
        Dim Val As String
        Dim i, j As Integer
        Dim i2cResult As Integer = 0

        ' An orange status strip acts as a busy flag: clicks are ignored until the strip's color
        ' is reset on success or on error.
        If AcadiaR2Comparator.tssMessage.BackColor <> Color.Orange Then
            AcadiaR2Comparator.tssMessage.BackColor = Color.Orange
            AcadiaR2Comparator.tssMessage.Text = "Reading..."

            Dim Res As String

            ' The device is read only when it is online and either reports i2cOK = 2 or
            ' ForceI2cPMBusOk is set; otherwise i2cResult stays 0 and the existing buffer is shown
            ' with a "Buffer Registers" caption.
            If (Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk) And OnlineMode Then
                i2cResult = i2cReadAcadiaR2Device()
                Res = "Device Registers"
            Else
                Res = "Buffer Registers"
            End If

            If i2cResult = 0 Then
                For i = 0 To &HBF
                    For j = 0 To 7
                        ' Each word is the odd (high) byte's string followed by the even (low)
                        ' byte's string; for example, Buffer(33) = "12" and Buffer(32) = "AB" show
                        ' "12AB" in row 2, column 1.
                        Val = Device(SelectedDeviceIndex).Buffer(i * 16 + j * 2 + 1) + Device(SelectedDeviceIndex).Buffer(i * 16 + j * 2)
                        dgvRegisterMap.Item(j + 1, i).Value = Val
                    Next j
                Next i

                ' Recoloring after the fill clears any YellowGreen change marks left by an earlier
                ' config-file comparison.
                ColorComRegmapR1()
                ColorLoopRegmapR1()

                AcadiaR2Comparator.tssMessage.BackColor = Color.White
                AcadiaR2Comparator.tssMessage.ForeColor = Color.Black
                AcadiaR2Comparator.tssMessage.Text = "Ready"
                grp1.Text = Res
            ElseIf i2cResult = -1 Then
                AcadiaR2Comparator.tssMessage.BackColor = Color.White
                AcadiaR2Comparator.tssMessage.ForeColor = Color.Red
                AcadiaR2Comparator.tssMessage.Text = "Check USB cable connections"
                grp1.Text = ""
            Else
                AcadiaR2Comparator.tssMessage.BackColor = Color.White
                AcadiaR2Comparator.tssMessage.ForeColor = Color.Red
                AcadiaR2Comparator.tssMessage.Text = "Check device 3.3V and i2c connection/address"
                grp1.Text = ""
            End If
        End If

    End Sub

    ''' <summary>
    ''' Parses a text file whose lines hold a hex address, a space, then a two-character hex byte,
    ''' writes those bytes into the selected device's buffer, and highlights grid words that differ
    ''' from what was shown before.
    ''' </summary>
    Private Sub btnLoadConfigFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadConfigFile.Click
        Dim Address As Integer
        Dim oFile As New OpenFileDialog
        Dim line As String
        Dim data As String
        Dim reader As StreamReader
        Dim Val As Integer
        Dim tempData As String

        With oFile
            .DefaultExt = "txt"
            .Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False

            If RecentlyLoadedRegMap <> "" Then
                oFile.InitialDirectory = IO.Path.GetDirectoryName(RecentlyLoadedRegMap)
                oFile.FileName = RecentlyLoadedRegMap.Substring(RecentlyLoadedRegMap.LastIndexOf("\") + 1)
            End If

        End With

        If oFile.ShowDialog = DialogResult.OK Then
            If File.Exists(oFile.FileName) Then
                Try
                    RecentlyLoadedRegMap = oFile.FileName
                    Device(SelectedDeviceIndex).ConfigFile = oFile.FileName
                    reader = File.OpenText(oFile.FileName)

                    While reader.Peek <> -1
                        line = reader.ReadLine

                        ' The inner loop stops at a blank line or a line starting with "//", and
                        ' the outer loop then moves on to the next line; a non-blank line shorter
                        ' than two characters or lacking a space throws, which is caught as an
                        ' invalid file.
                        While line <> "" AndAlso line.Substring(0, 2) <> "//"
                            ' For example, "1A 3F" gives address &H1A = 26, and "3F" is stored at
                            ' Buffer(26).
                            Address = CInt("&H" & line.Substring(0, line.IndexOf(" ")))

                            ' Addresses of 3072 and above are skipped, because the grid only shows
                            ' 0 to 3071.
                            If Address < 3072 Then
                                data = line.Substring(line.IndexOf(" ") + 1, 2).ToUpper
                                Device(SelectedDeviceIndex).Buffer(Address) = data
                            End If

                            line = reader.ReadLine
                        End While

                    End While

                Catch ex As Exception
                    MsgBox("Invalid config file")
                Finally
                    If reader IsNot Nothing Then reader.Close()
                End Try

                grp1.Text = oFile.FileName.Substring(oFile.FileName.LastIndexOf("\") + 1)
            End If
            oFile.Dispose()
            oFile = Nothing

            ' This runs even if parsing failed partway or the file was missing; bytes already
            ' stored stay in the buffer and are still compared below.
            ColorComRegmapR1()
            ColorLoopRegmapR1()

            For i = 0 To &HBF
                For j = 0 To 7
                    Val = i * 16 + j * 2
                    tempData = Device(SelectedDeviceIndex).Buffer(Val + 1) + Device(SelectedDeviceIndex).Buffer(Val)

                    ' The comparison is against the grid's current text, so it shows what changed
                    ' relative to the last read, load or image shown, and the changed word is then
                    ' written into the grid.
                    If tempData <> dgvRegisterMap.Item(j + 1, i).Value Then
                        dgvRegisterMap.Item(j + 1, i).Style.BackColor = Color.YellowGreen
                        dgvRegisterMap.Item(j + 1, i).Value = tempData
                    End If
                Next j
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Reads a .mic file, checks its CRC32, confirms the family line, loads every image section
    ''' into ConfigData, and then shows the image the user picks in the grid.
    ''' </summary>
    Private Sub btnLoadMicFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadMicFile.Click
        Dim data As String
        Dim CRC32 As String
        Dim DatFile(3000) As String
        Dim filelength As Integer
        Dim FamilyName As String
        Dim ImageName(15) As String
        Dim ImageIndex As String
        Dim ImageData As String
        Dim tempdata As String
        Dim oMicFileSelector As New AcadiaMicFileSelector
        Dim SelectedMicIndex As Integer

        Dim oFile As New OpenFileDialog

        With oFile
            .DefaultExt = "mic"
            .Filter = "Multi-Image Config files (*.mic)|*.mic|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False

        End With

        If oFile.ShowDialog = DialogResult.OK Then
            Me.Text = oFile.FileName
            Dim SR As StreamReader = Nothing

            Try
                SR = New StreamReader(oFile.FileName)
                data = SR.ReadLine

                While data.Contains("//CRC32 :") = False
                    data = SR.ReadLine
                End While

                ' The stored checksum is taken from character 12 onward of the "//CRC32 :" line.
                CRC32 = data.Substring(12)
                data = SR.ReadLine
                filelength = 0

                ' Every line after the CRC line, up to and including "[End]", is collected for the
                ' checksum; DatFile holds at most 3001 lines.
                While data <> "[End]"
                    DatFile(filelength) = data
                    filelength = filelength + 1
                    data = SR.ReadLine
                End While

                DatFile(filelength) = data
                filelength = filelength + 1

                ' The computed value is formatted as eight uppercase hex digits so it can be
                ' compared with the stored text as strings.
                Dim sCRC32 As String = Hex(CalculateCRC32(DatFile, filelength)).PadLeft(8, "0")
                If CRC32 <> sCRC32 Then
                    MsgBox("Error: CRC32 verificatin failed.", MsgBoxStyle.Critical)
                    Exit Sub
                End If

                ' The reader's buffered data is discarded before rewinding; otherwise ReadLine
                ' would keep returning text buffered before the seek.
                SR.DiscardBufferedData()
                SR.BaseStream.Position = 0

                data = SR.ReadLine
                While data.Contains("//CRC32 :") = False
                    data = SR.ReadLine
                End While

                ' Reads the "//" header lines; the family name is taken from character 18 onward
                ' of whichever header line contains "Family".
                While data.Contains("//") = True
                    If data.Contains("Family") = True Then
                        FamilyName = data.Substring(18)
                    End If
                    data = SR.ReadLine
                End While

                If FamilyName <> "Acadia" Then
                    MsgBox("Error: This is not an Acadia multi image configuration file.")
                    Exit Sub
                End If

                ' Five lines after the header are skipped before searching for the first "[Image"
                ' section.
                data = SR.ReadLine
                data = SR.ReadLine
                data = SR.ReadLine
                data = SR.ReadLine
                data = SR.ReadLine

                While data.Contains("[Image") = False
                    data = SR.ReadLine
                End While

                While data <> "[End]"
                    ' Characters 7 and 8 of the section header hold the image index; the string is
                    ' converted implicitly to an integer when used as an array index, so it must
                    ' fall between 0 and 15.
                    ImageIndex = data.Substring(7, 2)
                    data = SR.ReadLine
                    ' The line after the header carries the image name from character 14 onward.
                    ImageName(ImageIndex) = data.Substring(14)
                    oMicFileSelector.cboConfigSelector.Items.Add(ImageIndex.ToString + " " + ImageName(ImageIndex))

                    For i = 0 To &HBF
                        data = SR.ReadLine

                        For j = 0 To 15
                            ' Each data line has 16 bytes in fields three characters wide, so byte
                            ' j starts at j*3.
                            ImageData = data.Substring(j * 3, 2)
                            ConfigData(ImageIndex, i * 16 + j) = ImageData
                        Next j
                    Next i

                    ' After 192 data lines, the next line is either another image header or
                    ' "[End]", which ends the loop.
                    data = SR.ReadLine

                End While

            Catch ex As Exception
                MsgBox("The config file is corrupted!", MsgBoxStyle.Critical)
                Exit Sub
            Finally
                If SR IsNot Nothing Then SR.Close()
            End Try

            If oMicFileSelector.ShowDialog = DialogResult.OK Then
                SelectedMicIndex = oMicFileSelector.SelectedMicIndex
                For i = 0 To &HBF
                    For j = 0 To 7
                        ' Words are built high byte first, as in the read handler; no change
                        ' highlighting is done here.
                        tempdata = ConfigData(SelectedMicIndex, i * 16 + j * 2 + 1) + ConfigData(SelectedMicIndex, i * 16 + j * 2)
                        dgvRegisterMap.Item(j + 1, i).Value = tempdata
                    Next j
                Next i
                ColorComRegmapR1()
                ColorLoopRegmapR1()

                grp1.Text = ImageName(SelectedMicIndex)
            Else
                grp1.Text = ""
            End If

            Dim latest_ As Integer = 1
            ' Mid is 1-based, so latest_ ends at the position of the last backslash, and taking
            ' latest_ - 1 characters yields the folder without a trailing backslash.
            For i = 1 To oFile.FileName.Length
                If Mid(oFile.FileName, i, 1) = "\" Then
                    latest_ = i
                End If
            Next
            oFile.InitialDirectory = Mid(oFile.FileName, 1, latest_ - 1)
        End If
        oMicFileSelector.Dispose()

    End Sub

    ''' <summary>
    ''' The Load event does nothing; all grid setup happens in the constructor.
    ''' </summary>
    Private Sub AcadiaComparatorUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
