' Two near-identical loaders let the user pick a file, detect its format from the first two
' characters of its first line, and copy register values into both the lblRegisterMap labels and
' the selected device's Buffer as two-digit upper-case hex strings. Before parsing, every label is
' first brought back in line with Buffer and colored, so YellowGreen afterwards marks values that
' differ from what was shown. Any exception during parsing lands in one Catch that reports an
' invalid file and marks the map Off Sync; values applied before the failure stay in place. After
' a good parse, the full 256-register map is written to the device only when AutoWrite and
' OnlineMode are both set, and the sync label then mirrors InSync. LoadConfigFileB differs only in
' its filter string and in taking the three-column range limits from MeldaraBRegisterList.
Imports System.IO
Partial Public Class MeldaraRegisterMapUC
    Inherits System.Windows.Forms.UserControl

    'Load a register configuration from a three-column, a CRC-checked or an Intel hex file.
    Private Sub LoadConfigFile()
        Dim inFile As StreamReader
        Dim lineTxt As String
        Dim txtData As String
        Dim dlgOpenFile As New OpenFileDialog
        Dim addr As Integer
        Dim devAdd As Integer
        dlgOpenFile.DefaultExt = "txt"
        dlgOpenFile.Filter = "3-Column Config File (*.txt)|*.txt|ATE Config File (*.txt)|*.txt|Intel Hex Format (*.hex)|*.hex|All Supported Files (*.txt; *.hex)|*.txt;*.hex"
        ' Index 1 preselects the three-column entry; the two .txt entries differ only in their
        ' labels, since the format is chosen from the file's content and not from the filter.
        dlgOpenFile.FilterIndex = 1
        dlgOpenFile.Title = "Open File"
        ' With this off, the dialog accepts any typed name, and the File.Exists test below
        ' silently ignores a path that is not on disk.
        dlgOpenFile.CheckFileExists = False
        ' The last path is split into folder and name so the dialog reopens in that folder with
        ' that name selected.
        If Not recentlyLoadedRegMap = "" Then
            dlgOpenFile.InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedRegMap)
            dlgOpenFile.FileName = IO.Path.GetFileName(recentlyLoadedRegMap)
        End If
        If dlgOpenFile.ShowDialog() = DialogResult.OK Then
            If File.Exists(dlgOpenFile.FileName) Then
                Try
                    ' Both the recent path and the device's ConfigFile are recorded before
                    ' parsing, so they change even if the file later turns out to be invalid.
                    recentlyLoadedRegMap = dlgOpenFile.FileName
                    Device(SelectedDeviceIndex).ConfigFile = dlgOpenFile.FileName
                    ' Labels that already match Buffer get a color for their register range.
                    ' Select Case uses the first Case that matches, and an address in no range
                    ' keeps WhiteSmoke. Labels that differ are reset from Buffer and flagged
                    ' YellowGreen, so the display starts from Buffer before the file is applied.
                    For addr = 0 To 255 Step 1

                        lblRegisterMap(addr).BackColor = Color.WhiteSmoke
                        If lblRegisterMap(addr).Text = Device(SelectedDeviceIndex).Buffer(addr) Then
                            Select Case addr
                                Case 0 To MeldaraRegisterList.Meldara.MtpTrimEnd
                                    lblRegisterMap(addr).BackColor = Color.Khaki
                                Case MeldaraRegisterList.Meldara.MtpUserStart To MeldaraRegisterList.Meldara.MtpUserEnd
                                    lblRegisterMap(addr).BackColor = Color.PeachPuff
                                Case MeldaraRegisterList.Meldara.MtpMfrStart To MeldaraRegisterList.Meldara.MtpMfrEnd
                                    lblRegisterMap(addr).BackColor = Color.LightBlue
                                Case MeldaraRegisterList.Meldara.MtpReadOnlyStart To MeldaraRegisterList.Meldara.MtpReadOnlyEnd
                                    lblRegisterMap(addr).BackColor = Color.BurlyWood
                                Case MeldaraRegisterList.Meldara.MtpReadWriteStart To MeldaraRegisterList.Meldara.MtpReadWriteEnd
                                    lblRegisterMap(addr).BackColor = Color.LightSteelBlue
                                Case MeldaraRegisterList.Meldara.MtpUserReadOnlyStart To MeldaraRegisterList.Meldara.MtpUserReadOnlyEnd
                                    lblRegisterMap(addr).BackColor = Color.BurlyWood
                            End Select
                        Else
                            lblRegisterMap(addr).Text = Device(SelectedDeviceIndex).Buffer(addr)
                            lblRegisterMap(addr).BackColor = Color.YellowGreen
                        End If
                    Next
                    inFile = New StreamReader(dlgOpenFile.FileName)
                    lineTxt = inFile.ReadLine
                    ' The first two characters pick the parser: "//" is the CRC-checked format,
                    ' ":1" is an Intel hex record whose byte count starts with 1 (such as :10 for
                    ' 16 bytes), and anything else is read as three-column. An empty file gives
                    ' Nothing here, and a first line shorter than two characters throws; both end
                    ' in the Catch.
                    Select Case lineTxt.Substring(0, 2)
                        Case "//" ' DSR config file
                            Dim ps As String = lineTxt.Substring(0, 2)
                            ' Header comment lines are skipped until one starts with "//CRC32".
                            ' Each header line must be at least seven characters long, or
                            ' Substring throws.
                            Do While (ps = "//")
                                If (lineTxt.Substring(0, 7) = "//CRC32") Then
                                    Exit Do
                                Else
                                    lineTxt = inFile.ReadLine
                                End If
                                ps = lineTxt.Substring(0, 2)
                            Loop
                            ' The expected CRC is everything after the first ten characters; for
                            ' example, "//CRC32 : 0012ABCD" yields "0012ABCD".
                            Dim strCRC As String = lineTxt.Substring(10)
                            ' The 442 bytes hold up to 147 three-byte records (441 bytes) plus the
                            ' one extra byte the CRC covers; a 148th record goes past the array
                            ' and throws.
                            Dim configArray(441) As Byte
                            lineTxt = inFile.ReadLine
                            ps = lineTxt.Substring(0, 2)
                            addr = 0
                            ' The first block of records runs until the next line that starts with
                            ' "//". Reaching end of file first leaves lineTxt as Nothing, and
                            ' Substring then throws.
                            Do While Not ps = "//"
                                For i As Integer = 0 To 2
                                    ' Fields are two hex digits at character offsets 2, 7 and 12
                                    ' (2 + i*5); for example, "0x1A 0x3F 0x00" gives bytes 1A, 3F
                                    ' and 00.
                                    configArray(i + addr * 3) = CByte("&H" & lineTxt.Substring((2 + (i * 5)), 2))
                                Next
                                ' The first byte of each record is the register address and the
                                ' second is its value; the third only enters the CRC. Because the
                                ' address is a Byte, it is always 0 to 255.
                                devAdd = configArray(addr * 3)

                                ' Hex drops leading zeros and returns upper case, so PadLeft turns
                                ' 5 into "05" to match the label format.
                                If (lblRegisterMap(devAdd).Text <> Hex(configArray(addr * 3 + 1)).PadLeft(2, "0")) Then
                                    lblRegisterMap(devAdd).BackColor = Color.YellowGreen
                                End If
                                lblRegisterMap(devAdd).Text = Hex(configArray(addr * 3 + 1)).PadLeft(2, "0")
                                Device(SelectedDeviceIndex).Buffer(devAdd) = Hex(configArray(addr * 3 + 1)).PadLeft(2, "0")

                                lineTxt = inFile.ReadLine
                                ps = lineTxt.Substring(0, 2)
                                addr += 1
                            Loop

                            ' The "//" separator line is not stored. Reading resumes after it and
                            ' stops at an empty line or end of file, because VB's = treats a
                            ' Nothing string as equal to "".
                            lineTxt = inFile.ReadLine
                            ' addr keeps counting from the first block, so both blocks are packed
                            ' one after another in configArray and are all covered by one CRC.
                            Do While Not lineTxt = ""
                                For i As Integer = 0 To 2
                                    configArray(i + addr * 3) = CByte("&H" & lineTxt.Substring((2 + (i * 5)), 2))
                                Next
                                devAdd = configArray(addr * 3)

                                If (lblRegisterMap(devAdd).Text <> Hex(configArray(addr * 3 + 1)).PadLeft(2, "0")) Then
                                    lblRegisterMap(devAdd).BackColor = Color.YellowGreen
                                End If

                                lblRegisterMap(devAdd).Text = Hex(configArray(addr * 3 + 1)).PadLeft(2, "0")
                                Device(SelectedDeviceIndex).Buffer(devAdd) = Hex(configArray(addr * 3 + 1)).PadLeft(2, "0")

                                lineTxt = inFile.ReadLine
                                addr += 1
                            Loop

                            ' The CRC covers every stored record byte plus the next array byte,
                            ' which is always still zero. The file's value must be eight
                            ' upper-case hex digits because this is an exact string match. The
                            ' labels and Buffer already hold the file's values, so a mismatch
                            ' reports, marks the map off sync and returns, skipping the device write.
                            If (Not ((strCRC = Hex(CRC32ByteArray(configArray, (addr * 3 + 1))).PadLeft(8, "0")))) Then
                                MsgBox("CRC mismatches. Config file is corrupted")
                                inFile.Close()
                                Device(SelectedDeviceIndex).InSync = False
                                tssSync.BackColor = Color.Yellow
                                tssSync.Text = "Off Sync"
                                Exit Sub
                            End If

                        ' Records are read until the exact end-of-file record ":00000001FF". If
                        ' that record is missing, ReadLine returns Nothing and the next Substring
                        ' throws.
                        Case ":1" ' Intel hex format
                            addr = 0
                            Do While Not lineTxt = ":00000001FF"
                                Dim Check_sum As Integer = 0
                                ' The byte count is at characters 1–2 and the load address at 3–6;
                                ' the record type at 7–8 is never examined, so every record is
                                ' treated as data.
                                Dim intByte As Integer = CInt("&H" & lineTxt.Substring(1, 2))
                                Dim intAddr As Integer = CInt("&H" & lineTxt.Substring(3, 4))
                                ' addr is reused here as a loop counter. This loop sums the four
                                ' header bytes (count, address high, address low and type) into
                                ' the checksum.
                                For addr = 0 To 3
                                    Check_sum += CInt("&H" & lineTxt.Substring(addr * 2 + 1, 2))
                                Next
                                ' Data digits start at character 9. For example, ":10001000…"
                                ' writes 16 bytes to registers 0x10 to 0x1F. An address past the
                                ' label array throws into the Catch.
                                For addr = 0 To (intByte - 1)
                                    devAdd = intAddr + addr
                                    ' Labels and Buffer are updated before the record's checksum
                                    ' is verified, so a record that fails the check has already
                                    ' been applied.
                                    If lblRegisterMap(devAdd).Text <> lineTxt.Substring(9 + (addr * 2), 2).ToUpper Then lblRegisterMap(devAdd).BackColor = Color.YellowGreen
                                    lblRegisterMap(devAdd).Text = lineTxt.Substring(9 + (addr * 2), 2).ToUpper
                                    Device(SelectedDeviceIndex).Buffer(devAdd) = lblRegisterMap(devAdd).Text
                                    ' The sum reads the value back from the label just set, which
                                    ' is the same byte as the digits parsed above.
                                    Check_sum += CInt("&H" & lblRegisterMap(intAddr + addr).Text)
                                Next
                                ' This forms the two's complement of the low byte. The Xor flips
                                ' only the low eight bits, and Mod discards the rest; for example,
                                ' a sum of 0x1F5 gives 0x10A, then 0x10B, then 0x0B.
                                Check_sum = ((Check_sum Xor &HFF) + 1) Mod &H100
                                ' After the For loop, addr equals intByte, so the checksum digits
                                ' sit right after the data; with a count of 16, that is character
                                ' 41.
                                Dim ckSum As Integer = CInt("&H" & lineTxt.Substring(9 + (addr * 2), 2))
                                ' A bad checksum stops the load at this record; earlier records
                                ' stay in the labels and Buffer.
                                If Not (Check_sum = ckSum) Then
                                    MsgBox("Checksum mismatches. HEX file is corrupted")
                                    inFile.Close()
                                    Device(SelectedDeviceIndex).InSync = False
                                    tssSync.BackColor = Color.Yellow
                                    tssSync.Text = "Off Sync"
                                    Exit Sub
                                End If
                                lineTxt = inFile.ReadLine
                            Loop
                        Case Else
                            ' Each line is a hex address, a space, then a two-digit value. Reading
                            ' stops at an empty line or end of file. A line with no space makes
                            ' IndexOf return -1, and Substring then throws.
                            While lineTxt <> ""

                                addr = CInt("&H" & lineTxt.Substring(0, lineTxt.IndexOf(" ")))
                                ' The MOUNTAIN and POWERUSER levels may load any address. For
                                ' other levels, only addresses from MtpUserStart up to, but not
                                ' including, MtpMfrStart + MtpMfrLength are applied, and other
                                ' lines are skipped without notice.
                                If (Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER") Then
                                    txtData = lineTxt.Substring((lineTxt.IndexOf(" ") + 1), 2).ToUpper
                                    ' Only changes between MtpUserStart and MtpMfrEnd are
                                    ' highlighted; values outside that range are replaced without
                                    ' turning YellowGreen.
                                    If lblRegisterMap(addr).Text <> txtData And addr >= MeldaraRegisterList.Meldara.MtpUserStart And addr <= MeldaraRegisterList.Meldara.MtpMfrEnd Then lblRegisterMap(addr).BackColor = Color.YellowGreen
                                    lblRegisterMap(addr).Text = txtData
                                    Device(SelectedDeviceIndex).Buffer(addr) = txtData
                                Else
                                    If addr >= MeldaraRegisterList.Meldara.MtpUserStart And addr < MeldaraRegisterList.Meldara.MtpMfrStart + MeldaraRegisterList.Meldara.MtpMfrLength Then
                                        txtData = lineTxt.Substring((lineTxt.IndexOf(" ") + 1), 2).ToUpper
                                        If lblRegisterMap(addr).Text <> txtData And addr >= MeldaraRegisterList.Meldara.MtpUserStart And addr <= MeldaraRegisterList.Meldara.MtpMfrEnd Then lblRegisterMap(addr).BackColor = Color.YellowGreen
                                        lblRegisterMap(addr).Text = txtData
                                        Device(SelectedDeviceIndex).Buffer(addr) = txtData
                                    End If
                                End If
                                lineTxt = inFile.ReadLine
                            End While
                    End Select
                    inFile.Close()
                Catch myError As Exception
                    MsgBox("Invalid config file.")
                    If inFile IsNot Nothing Then inFile.Close()
                    Device(SelectedDeviceIndex).InSync = False
                    tssSync.BackColor = Color.Yellow
                    tssSync.Text = "Off Sync"
                    Exit Sub
                End Try

                ' Without both AutoWrite and OnlineMode, the loaded values exist only in the UI
                ' and Buffer, so the device is marked out of sync.
                If AutoWrite And OnlineMode Then
                    ' An orange message strip serves as a busy marker. If it is already orange,
                    ' the write, the tree refresh and the InSync update are all skipped, and
                    ' InSync keeps its earlier value.
                    If tssMessage.BackColor <> Color.Orange Then
                        tssMessage.BackColor = Color.Orange
                        tssMessage.Text = "Wait..."
                        ' The block write is tried only when i2cOK equals 2; any other value
                        ' leaves the device out of sync without attempting a write.
                        If Device(SelectedDeviceIndex).i2cOK = 2 Then
                            ' All 256 registers are written starting at address 0. A return of 0
                            ' means success, -1 gives the cable message, and any other value gives
                            ' the Vcc/i2c message.
                            Select Case i2cWriteBlockRegister(0, 256)
                                Case 0
                                    tssMessage.Text = "Ready"
                                    tssMessage.ForeColor = Color.Black
                                    Device(SelectedDeviceIndex).InSync = True
                                Case -1
                                    tssMessage.Text = "Check USB cable connections"
                                    tssMessage.ForeColor = Color.Red
                                    Device(SelectedDeviceIndex).InSync = False
                                Case Else
                                    tssMessage.Text = "Check device Vcc and i2c"
                                    tssMessage.ForeColor = Color.Red
                                    Device(SelectedDeviceIndex).InSync = False
                            End Select
                        Else
                            Device(SelectedDeviceIndex).InSync = False
                        End If
                        ' The register tree is rebuilt after any write attempt. The red ForeColor
                        ' set on failure is not reset here; only the background goes back to
                        ' white.
                        AddRegTreeNode()
                        tssMessage.BackColor = Color.White
                    End If
                Else
                    Device(SelectedDeviceIndex).InSync = False
                End If


                ' The sync indicator is set from InSync on every path that reaches this point,
                ' including the paths where no write took place.
                If Device(SelectedDeviceIndex).InSync Then
                    tssSync.BackColor = Color.YellowGreen
                    tssSync.Text = "In Sync"
                Else
                    tssSync.BackColor = Color.Yellow
                    tssSync.Text = "Off Sync"
                End If
            End If
            ' The dialog is disposed only when the user pressed OK; an OK with a nonexistent file
            ' still reaches this line.
            dlgOpenFile.Dispose()
            dlgOpenFile = Nothing
        End If
    End Sub

    'Load a register configuration from a three-column, a CRC-checked or an Intel hex file.
    Private Sub LoadConfigFileB()
        ' Declarations and flow match LoadConfigFile, so a change to either parser usually needs
        ' to be made in both.
        Dim inFile As StreamReader
        Dim lineTxt As String
        Dim txtData As String
        Dim dlgOpenFile As New OpenFileDialog
        Dim addr As Integer
        Dim devAdd As Integer
        dlgOpenFile.DefaultExt = "txt"
        ' The last filter entry here lists *.*, so it shows every file rather than only .txt and
        ' .hex.
        dlgOpenFile.Filter = "3-Column (*.txt)|*.txt|ATE (*.txt)|*.txt|Intel Hex Format (*.hex)|*.hex|All Supported Files (*.txt; *.hex)|*.*;*.hex"
        dlgOpenFile.FilterIndex = 1
        dlgOpenFile.Title = "Open File"
        dlgOpenFile.CheckFileExists = False
        If Not recentlyLoadedRegMap = "" Then
            dlgOpenFile.InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedRegMap)
            dlgOpenFile.FileName = IO.Path.GetFileName(recentlyLoadedRegMap)
        End If
        If dlgOpenFile.ShowDialog() = DialogResult.OK Then
            If File.Exists(dlgOpenFile.FileName) Then
                Try
                    recentlyLoadedRegMap = dlgOpenFile.FileName
                    Device(SelectedDeviceIndex).ConfigFile = dlgOpenFile.FileName
                    For addr = 0 To 255 Step 1

                        lblRegisterMap(addr).BackColor = Color.WhiteSmoke
                        If lblRegisterMap(addr).Text = Device(SelectedDeviceIndex).Buffer(addr) Then
                            Select Case addr
                                ' The repaint ranges still come from MeldaraRegisterList; only the
                                ' three-column branch below uses the MeldaraBRegisterList limits.
                                Case 0 To MeldaraRegisterList.Meldara.MtpTrimEnd
                                    lblRegisterMap(addr).BackColor = Color.Khaki
                                Case MeldaraRegisterList.Meldara.MtpUserStart To MeldaraRegisterList.Meldara.MtpUserEnd
                                    lblRegisterMap(addr).BackColor = Color.PeachPuff
                                Case MeldaraRegisterList.Meldara.MtpMfrStart To MeldaraRegisterList.Meldara.MtpMfrEnd
                                    lblRegisterMap(addr).BackColor = Color.LightBlue
                                Case MeldaraRegisterList.Meldara.MtpReadOnlyStart To MeldaraRegisterList.Meldara.MtpReadOnlyEnd
                                    lblRegisterMap(addr).BackColor = Color.BurlyWood
                                Case MeldaraRegisterList.Meldara.MtpReadWriteStart To MeldaraRegisterList.Meldara.MtpReadWriteEnd
                                    lblRegisterMap(addr).BackColor = Color.LightSteelBlue
                                Case MeldaraRegisterList.Meldara.MtpUserReadOnlyStart To MeldaraRegisterList.Meldara.MtpUserReadOnlyEnd
                                    lblRegisterMap(addr).BackColor = Color.BurlyWood
                            End Select
                        Else
                            lblRegisterMap(addr).Text = Device(SelectedDeviceIndex).Buffer(addr)
                            lblRegisterMap(addr).BackColor = Color.YellowGreen
                        End If
                    Next
                    inFile = New StreamReader(dlgOpenFile.FileName)
                    lineTxt = inFile.ReadLine
                    Select Case lineTxt.Substring(0, 2)
                        Case "//" ' DSR config file
                            Dim ps As String = lineTxt.Substring(0, 2)
                            Do While (ps = "//")
                                If (lineTxt.Substring(0, 7) = "//CRC32") Then
                                    Exit Do
                                Else
                                    lineTxt = inFile.ReadLine
                                End If
                                ps = lineTxt.Substring(0, 2)
                            Loop
                            Dim strCRC As String = lineTxt.Substring(10)
                            ' As in LoadConfigFile, there is room for 147 records plus the extra
                            ' byte included in the CRC.
                            Dim configArray(441) As Byte
                            lineTxt = inFile.ReadLine
                            ps = lineTxt.Substring(0, 2)
                            addr = 0
                            Do While Not ps = "//"
                                For i As Integer = 0 To 2
                                    configArray(i + addr * 3) = CByte("&H" & lineTxt.Substring((2 + (i * 5)), 2))
                                Next
                                devAdd = configArray(addr * 3)

                                If (lblRegisterMap(devAdd).Text <> Hex(configArray(addr * 3 + 1)).PadLeft(2, "0")) Then
                                    lblRegisterMap(devAdd).BackColor = Color.YellowGreen
                                End If
                                lblRegisterMap(devAdd).Text = Hex(configArray(addr * 3 + 1)).PadLeft(2, "0")
                                Device(SelectedDeviceIndex).Buffer(devAdd) = Hex(configArray(addr * 3 + 1)).PadLeft(2, "0")

                                lineTxt = inFile.ReadLine
                                ps = lineTxt.Substring(0, 2)
                                addr += 1
                            Loop

                            lineTxt = inFile.ReadLine
                            ' The second block continues filling configArray after the separator,
                            ' until an empty line or end of file.
                            Do While Not lineTxt = ""
                                For i As Integer = 0 To 2
                                    configArray(i + addr * 3) = CByte("&H" & lineTxt.Substring((2 + (i * 5)), 2))
                                Next
                                devAdd = configArray(addr * 3)

                                If (lblRegisterMap(devAdd).Text <> Hex(configArray(addr * 3 + 1)).PadLeft(2, "0")) Then
                                    lblRegisterMap(devAdd).BackColor = Color.YellowGreen
                                End If

                                lblRegisterMap(devAdd).Text = Hex(configArray(addr * 3 + 1)).PadLeft(2, "0")
                                Device(SelectedDeviceIndex).Buffer(devAdd) = Hex(configArray(addr * 3 + 1)).PadLeft(2, "0")

                                lineTxt = inFile.ReadLine
                                addr += 1
                            Loop

                            ' The CRC covers addr*3 record bytes plus one still-zero byte. Because
                            ' the check is an exact string comparison, the file's value must be
                            ' eight upper-case hex digits, and a mismatch skips the device write.
                            If (Not ((strCRC = Hex(CRC32ByteArray(configArray, (addr * 3 + 1))).PadLeft(8, "0")))) Then
                                MsgBox("CRC mismatches. Config file is corrupted")
                                inFile.Close()
                                Device(SelectedDeviceIndex).InSync = False
                                tssSync.BackColor = Color.Yellow
                                tssSync.Text = "Off Sync"
                                Exit Sub
                            End If

                        Case ":1" ' Intel hex format
                            addr = 0
                            ' Parsing works as in LoadConfigFile: the header sum, then the data
                            ' bytes, then the two's-complement check against the digits after the
                            ' data.
                            Do While Not lineTxt = ":00000001FF"
                                Dim Check_sum As Integer = 0
                                Dim intByte As Integer = CInt("&H" & lineTxt.Substring(1, 2))
                                Dim intAddr As Integer = CInt("&H" & lineTxt.Substring(3, 4))
                                For addr = 0 To 3
                                    Check_sum += CInt("&H" & lineTxt.Substring(addr * 2 + 1, 2))
                                Next
                                For addr = 0 To (intByte - 1)
                                    devAdd = intAddr + addr
                                    If lblRegisterMap(devAdd).Text <> lineTxt.Substring(9 + (addr * 2), 2).ToUpper Then lblRegisterMap(devAdd).BackColor = Color.YellowGreen
                                    lblRegisterMap(devAdd).Text = lineTxt.Substring(9 + (addr * 2), 2).ToUpper
                                    Device(SelectedDeviceIndex).Buffer(devAdd) = lblRegisterMap(devAdd).Text
                                    Check_sum += CInt("&H" & lblRegisterMap(intAddr + addr).Text)
                                Next
                                Check_sum = ((Check_sum Xor &HFF) + 1) Mod &H100
                                ' addr is one past the last data index here, so this reads the
                                ' record's checksum field.
                                Dim ckSum As Integer = CInt("&H" & lineTxt.Substring(9 + (addr * 2), 2))
                                If Not (Check_sum = ckSum) Then
                                    MsgBox("Checksum mismatches. HEX file is corrupted")
                                    inFile.Close()
                                    Device(SelectedDeviceIndex).InSync = False
                                    tssSync.BackColor = Color.Yellow
                                    tssSync.Text = "Off Sync"
                                    Exit Sub
                                End If
                                lineTxt = inFile.ReadLine
                            Loop
                        Case Else
                            ' The address is hex text up to the first space, and the value is the
                            ' two characters after that space.
                            While lineTxt <> ""

                                addr = CInt("&H" & lineTxt.Substring(0, lineTxt.IndexOf(" ")))
                                If (Board.UserLevel = "MOUNTAIN" Or Board.UserLevel = "POWERUSER") Then
                                    txtData = lineTxt.Substring((lineTxt.IndexOf(" ") + 1), 2).ToUpper
                                    ' Same range rules as LoadConfigFile, but with the limits from
                                    ' MeldaraBRegisterList.
                                    If lblRegisterMap(addr).Text <> txtData And addr >= MeldaraBRegisterList.MeldaraB.MtpUserStart And addr <= MeldaraBRegisterList.MeldaraB.MtpMfrEnd Then lblRegisterMap(addr).BackColor = Color.YellowGreen
                                    lblRegisterMap(addr).Text = txtData
                                    Device(SelectedDeviceIndex).Buffer(addr) = txtData
                                Else
                                    ' Users without elevated rights only affect addresses from
                                    ' MtpUserStart to just below MtpMfrStart + MtpMfrLength, using
                                    ' the MeldaraB limits.
                                    If addr >= MeldaraBRegisterList.MeldaraB.MtpUserStart And addr < MeldaraBRegisterList.MeldaraB.MtpMfrStart + MeldaraBRegisterList.MeldaraB.MtpMfrLength Then
                                        txtData = lineTxt.Substring((lineTxt.IndexOf(" ") + 1), 2).ToUpper
                                        If lblRegisterMap(addr).Text <> txtData And addr >= MeldaraBRegisterList.MeldaraB.MtpUserStart And addr <= MeldaraBRegisterList.MeldaraB.MtpMfrEnd Then lblRegisterMap(addr).BackColor = Color.YellowGreen
                                        lblRegisterMap(addr).Text = txtData
                                        Device(SelectedDeviceIndex).Buffer(addr) = txtData
                                    End If
                                End If
                                lineTxt = inFile.ReadLine
                            End While
                    End Select
                    inFile.Close()
                Catch myError As Exception
                    MsgBox("Invalid config file.")
                    If inFile IsNot Nothing Then inFile.Close()
                    Device(SelectedDeviceIndex).InSync = False
                    tssSync.BackColor = Color.Yellow
                    tssSync.Text = "Off Sync"
                    Exit Sub
                End Try

                ' The write and sync handling repeat LoadConfigFile, including the orange busy
                ' check and the i2cOK = 2 requirement.
                If AutoWrite And OnlineMode Then
                    If tssMessage.BackColor <> Color.Orange Then
                        tssMessage.BackColor = Color.Orange
                        tssMessage.Text = "Wait..."
                        If Device(SelectedDeviceIndex).i2cOK = 2 Then
                            Select Case i2cWriteBlockRegister(0, 256)
                                Case 0
                                    tssMessage.Text = "Ready"
                                    tssMessage.ForeColor = Color.Black
                                    Device(SelectedDeviceIndex).InSync = True
                                Case -1
                                    tssMessage.Text = "Check USB cable connections"
                                    tssMessage.ForeColor = Color.Red
                                    Device(SelectedDeviceIndex).InSync = False
                                Case Else
                                    tssMessage.Text = "Check device Vcc and i2c"
                                    tssMessage.ForeColor = Color.Red
                                    Device(SelectedDeviceIndex).InSync = False
                            End Select
                        Else
                            Device(SelectedDeviceIndex).InSync = False
                        End If
                        ' The tree is refreshed only on the path where a write was attempted.
                        AddRegTreeNode()
                        tssMessage.BackColor = Color.White
                    End If
                Else
                    Device(SelectedDeviceIndex).InSync = False
                End If


                ' The status strip shows In Sync only if the block write above returned 0.
                If Device(SelectedDeviceIndex).InSync Then
                    tssSync.BackColor = Color.YellowGreen
                    tssSync.Text = "In Sync"
                Else
                    tssSync.BackColor = Color.Yellow
                    tssSync.Text = "Off Sync"
                End If
            End If
            ' As above, disposal happens only inside the OK branch.
            dlgOpenFile.Dispose()
            dlgOpenFile = Nothing
        End If
    End Sub

End Class
