' Saves, loads and compares the selected device's register image held in Buffer, and builds one
' clickable tile that opens a design wizard. Three file layouts are handled: a three-column
' address/value/initial text listing, an ATE listing of 0x-prefixed triples headed by a CRC32
' line, and Intel HEX records, which are offered to the MOUNTAIN and POWERUSER user levels. Load
' and compare parse with the same rules, skipping the four special registers and, for other user
' levels, anything outside the MTP user range. Load writes into Buffer, while compare writes into
' a local list that is then checked against Buffer. After a load, and from the write-all button,
' the 256-byte image is pushed over I2C, and opening an existing file stores its path so later
' dialogs start in that folder.
Imports System.ComponentModel
Imports System.IO
Public Class ManhattanSVIDRegMapNonPMBusUC
    ''' <summary>
    ''' Tile controls indexed by the Tag value AddControls gives them. The arrays hold ten slots but
    ''' only index 0 is filled, and the hover and click handlers index all three arrays with the
    ''' sender's Tag.
    ''' </summary>
    Private PicBox(9) As PictureBox
    Private IconHeader(9) As Label
    Private IconSubheader(9) As TextBox
    ''' <summary>
    ''' Full path of the last file opened by load or compare. It starts as Nothing, which the
    ''' &lt;&gt; "" tests treat as empty, so the dialogs are seeded with a folder and name only
    ''' after a file has been opened.
    ''' </summary>
    Private recentlyLoadedRegMap As String

#Region "Write Config File"
    Private Sub btnSaveConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveConfig.Click
        SaveConfigFileSVID()
    End Sub
    ''' <summary>
    ''' Writes Buffer to a file in the layout chosen by the dialog's filter index. The three-column
    ''' layout writes the address, the Buffer value and the NVMInitialization value. The ATE layout
    ''' writes 0x triples after a CRC32 header computed over their bytes, and the HEX layout writes
    ''' 16-byte data records and an end record. Buffer entries are copied as text, so they must be
    ''' two-digit hex strings for LoadConfigFileSVID to read them back.
    ''' </summary>
    Private Sub SaveConfigFileSVID()
        Dim m As Integer
        Dim DataArray(ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd - ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart) As Byte
        Dim file As New SaveFileDialog
        Dim ChecksumArray(1) As String
        Dim CRC32 As Integer
        ' One ATE entry per MTP user register, less the four special registers that the loops
        ' below skip. DataString and the three-bytes-per-entry CRC array are sized from it.
        Dim NVMLength As Integer = ManhattanSVIDRegisterList.ManhattanSVID.MtpUserLength - 4
        Dim DataString(NVMLength - 1) As String
        Dim NVMCrcArray(NVMLength * 3 - 1) As Byte
        Dim lineString As String, register As Integer, bytecount As Integer
        Dim totalBytes As Integer = 256
        Dim Offset As Integer = 0
        ' Third-column values for the three-column layout, looked up directly by register address,
        ' so every address the Case 1 loops reach needs an entry here.
        Dim NVMInitialization() As String = {"00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", _
                                             "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", _
                                             "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", _
                                             "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", _
                                             "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "00", "00", "FF", "FF", "00", "00", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", _
                                             "FE", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "FF", "00", "00", "FF", "FF", "FF", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", _
                                             "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", _
                                             "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", "00", _
                                             "00", "00", "00", "00", "00", "00", "00", "00"}

        'Add "txt" as file type
        With file
            .DefaultExt = "txt"
            ' Load and compare ignore the selected filter and detect the layout from the file's
            ' first characters, so there the filters only steer which files are listed. Here in
            ' save, the index picks the layout.
            If GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                'Provide selection of file extensions
                .Filter = "3-Column Config File (*.txt)|*.txt|ATE Config File (*.txt)|*.txt|Intel Hex Format (*.hex)|*.hex|" & _
                          "All Supported Files (*.txt; *.hex)|*.txt;*.hex"
            Else
                .Filter = "3-Column Config File (*.txt)|*.txt|ATE Config File (*.txt)|*.txt|All files (*.*)|*.*"
            End If
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
            'Try to register map that has already been loaded from previously
            If recentlyLoadedRegMap <> "" Then
                ' Reuses the last loaded path. Example: "C:\cfg\board.txt" gives folder "C:\cfg"
                ' and name "board.txt". A path without a backslash gives LastIndexOf -1, so
                ' Substring(0) keeps the whole string.
                .InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = recentlyLoadedRegMap.Substring(recentlyLoadedRegMap.LastIndexOf("\") + 1)
            End If
        End With
        ' Cancel or a refused filter index skips everything below, including recording ConfigFile,
        ' and the dialog is still disposed at the end.
        If file.ShowDialog = Windows.Forms.DialogResult.OK AndAlso (file.FilterIndex < 3 OrElse (file.FilterIndex = 3 AndAlso (GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER"))) Then
            ' The StreamWriter replaces any existing file; the dialog's OverwritePrompt has
            ' already asked the user before this point.
            Dim WriteFile As New StreamWriter(file.FileName)
            ' Only the device's ConfigFile is updated on save. recentlyLoadedRegMap is left as it
            ' was, so the next dialog still starts from the last loaded or compared file.
            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).ConfigFile = file.FileName
            ' FilterIndex is 1-based and counts entries in the filter shown: 1 is 3-column, 2 is
            ' ATE, and 3 is Intel HEX for the two user levels that get it. For other users 3 is
            ' "All files", and Case 3 writes nothing for them. Index 4 matches no case. Neither
            ' index gets past the check above, so no file is opened for them.
            Select Case file.FilterIndex
                Case 1
                    If GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                        ' Elevated users get a line for every address 0 to 255 except the four
                        ' special registers, so NVMInitialization is indexed up to 255.
                        For m = 0 To 255
                            'Skip special registers
                            If m <> ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_HIGH.Address And m <> ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_LOW.Address And m <> ManhattanSVIDRegisterList.ManhattanSVID.VOUT_OFFSET.Address And m <> ManhattanSVIDRegisterList.ManhattanSVID.RDSON_TC.Address Then
                                ' Example: m = 26 with Buffer(26) = "3F" writes "1A 3F " followed
                                ' by NVMInitialization(26). Hex gives upper-case digits, and
                                ' PadLeft turns "A" into "0A".
                                WriteFile.WriteLine(Hex(m).PadLeft(2, "0") & " " & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(m) & " " & NVMInitialization(m))
                            End If
                        Next
                    Else
                        ' Other user levels get only the MTP user range, with the same four
                        ' registers left out.
                        For m = ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd
                            'Skip special registers
                            If m <> ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_HIGH.Address And m <> ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_LOW.Address And m <> ManhattanSVIDRegisterList.ManhattanSVID.VOUT_OFFSET.Address And m <> ManhattanSVIDRegisterList.ManhattanSVID.RDSON_TC.Address Then
                                WriteFile.WriteLine(Hex(m).PadLeft(2, "0") & " " & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(m) & " " & NVMInitialization(m))
                            End If

                        Next
                    End If
                Case 2
                    m = 0
                    ' m becomes a compact index into DataString that advances only for kept
                    ' registers, while r walks the register addresses.
                    For r = ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd
                        'Skip special register and write to string for CRC calc
                        If r <> ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_HIGH.Address And r <> ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_LOW.Address And r <> ManhattanSVIDRegisterList.ManhattanSVID.VOUT_OFFSET.Address And r <> ManhattanSVIDRegisterList.ManhattanSVID.RDSON_TC.Address Then
                            ' Each entry is "0xAA 0xVV 0xFF": the register address, the Buffer
                            ' value, and a fixed FF third column.
                            DataString(m) = "0x" & Hex(r).PadLeft(2, "0") & " 0x" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(r) & " 0xFF"
                            m = m + 1
                        End If
                    Next

                    'Convert to hex array first before calc CRC
                    Dim i As Integer = 0
                    For m = 0 To NVMLength - 1
                        For i = 0 To 2
                            ' Reads the two hex digits after each "0x", at characters 2, 7 and 12.
                            ' Example: "0x1A 0x3F 0xFF" gives bytes 0x1A, 0x3F and 0xFF at
                            ' NVMCrcArray(3m), (3m+1) and (3m+2); the "&H" prefix lets VB convert
                            ' the string to a Byte.
                            NVMCrcArray(i + m * 3) = ("&H" & DataString(m).Substring(2 + i * 5, 2))
                        Next
                    Next
                    'CRC
                    CRC32 = CRC32ByteArray(NVMCrcArray)

                    'Write CRC to string
                    WriteFile.WriteLine("//Initialize Important Registers")
                    ' The CRC covers the byte triples, not the text, and the loader recomputes it
                    ' over the triples it reads back, so the fixed FF column counts toward it. It
                    ' is written as eight upper-case hex digits after the ten characters
                    ' "//CRC32=0x", and the loader compares everything from character 10 on as
                    ' text.
                    WriteFile.WriteLine("//CRC32=0x" & Hex(CRC32).PadLeft(8, "0"))
                    ' The loader reads one line past the CRC line before its first data triple, so
                    ' this label line must stay between them.
                    WriteFile.WriteLine("//NVM Configuration Data")
                    'Write content to string
                    For m = 0 To NVMLength - 1
                        WriteFile.WriteLine(DataString(m))
                    Next

                Case 3
                    'Intel HEX format support in PowIRCenter V7.3
                    If GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                        ' totalBytes starts at 256, so the loop writes sixteen full records at
                        ' offsets 0x0000 to 0x00F0, and the short-record branch below is not
                        ' reached with this size. The ":00000001FF" end record follows, and the
                        ' HEX loader stops only at a line equal to exactly that text.
                        Do While totalBytes > 0
                            Dim Checksum As Integer = 0
                            'write data as 16 bytes per line
                            If totalBytes >= 16 Then
                                ' Record header: byte count 0x10, a four-digit load offset, and
                                ' record type 00 for data.
                                lineString = ":10" & Hex(Offset).PadLeft(4, "0") & "00"
                                bytecount = 16
                            Else
                                lineString = ":0" & totalBytes.ToString & Hex(Offset).PadLeft(4, "0") & "00" 'in case less than 16 leftover
                                bytecount = totalBytes
                            End If
                            ' Sums the four header bytes (count, offset high, offset low and
                            ' type), read back from characters 1, 3, 5 and 7 of the record string.
                            For m = 0 To 3
                                Checksum = Checksum + CInt("&H" & lineString.Substring(m * 2 + 1, 2))
                            Next

                            For m = 0 To bytecount - 1
                                ' Data bytes are appended straight from Buffer as text and also
                                ' summed into the checksum.
                                lineString = lineString & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(Offset + m)
                                Checksum = Checksum + CInt("&H" & GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(Offset + m))
                            Next
                            ' Two's complement of the low byte of the sum. Example: for a sum of
                            ' 0x1234, Xor 255 flips only the low byte to give 0x12CB, +1 gives
                            ' 0x12CC, and Mod 256 leaves 0xCC; 0x34 + 0xCC = 0x100. A sum whose
                            ' low byte is 0 gives 0.
                            Checksum = ((Checksum Xor 255) + 1) Mod 256
                            lineString = lineString & Hex(Checksum).PadLeft(2, "0")
                            WriteFile.WriteLine(lineString)
                            Offset = Offset + 16
                            totalBytes = totalBytes - 16
                        Loop
                        'Write End of File
                        WriteFile.WriteLine(":00000001FF")
                    End If

            End Select

            ' Closing flushes the StreamWriter to the file; only the accepted-dialog path opens
            ' one.
            WriteFile.Close()
        End If
        file.Dispose()
        file = Nothing
    End Sub
#End Region

#Region "Read Config File"

    ''' <summary>
    ''' Loads a file, then checks MFR_FCCM. The check runs after every call, including a cancelled
    ''' dialog or a rejected file, because LoadConfigFileSVID reports no outcome.
    ''' </summary>
    Private Sub btnLoadConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadConfig.Click
        LoadConfigFileSVID()

        'Check FCCM bit after loading config file
        Dim value As Integer
        value = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ManhattanSVIDRegisterList.ManhattanSVID.MFR_FCCM)
        If value = 0 Then
            ' Prompts only when MFR_FCCM reads 0. Answering No sets it to 1 through
            ' UpdateRegisterValue; answering Yes keeps the value.
            Dim prompt As MsgBoxResult = MsgBox("Recommend operating in FCCM unless configuration is from a qualified AOT design by Pelrebex. " &
                                                "Click on YES if this design is a qualified AOT design, otherwise click on NO and FCCM will be automatically set.",
                                                MsgBoxStyle.YesNo)
            If prompt = MsgBoxResult.No Then
                UpdateRegisterValue(ManhattanSVIDRegisterList.ManhattanSVID.MFR_FCCM, 1)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reads a file chosen in the dialog into Buffer, detecting the layout from the first two
    ''' characters: "//" is ATE, ":1" is Intel HEX, and anything else is three-column. The ATE path
    ''' stages values and copies them only after the CRC matches. The HEX path writes Buffer record
    ''' by record, so a checksum failure leaves that record's bytes and earlier ones in Buffer. When
    ''' AutoWrite and OnlineMode are set, a loaded file is then written to the device.
    ''' </summary>
    Private Sub LoadConfigFileSVID()
        Dim Reader As StreamReader
        Dim k As Integer
        Dim Data As Integer, lineString As String, partialString As String
        Dim Offset As Integer
        Dim Line() As String
        Dim CRC32 As Integer
        Dim Checksum As Integer
        Dim fileLoaded As Boolean = False

        Dim file As New OpenFileDialog
        Dim NVMLength As Integer = ManhattanSVIDRegisterList.ManhattanSVID.MtpUserLength - 4
        Dim iByte As Integer
        ' Three bytes (address, value and third column) per ATE line, in file order. An ATE file
        ' with more than NVMLength data lines raises an index error, which the Catch below
        ' handles.
        Dim DataArray(NVMLength * 3 - 1) As Byte

        'Add "txt" as file type
        With file
            .DefaultExt = "txt"
            If GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                'Provide selection of file extensions
                .Filter = "3-Column Config File (*.txt)|*.txt|ATE Config File (*.txt)|*.txt|Intel Hex Format (*.hex)|*.hex|" & _
                          "All Supported Files (*.txt; *.hex)|*.txt;*.hex"
            Else
                .Filter = "3-Column Config File (*.txt)|*.txt|ATE Config File (*.txt)|*.txt|All files (*.*)|*.*"
            End If
            .FilterIndex = 1
            .Title = "Open File"
            ' With CheckFileExists off, the dialog accepts a typed name that does not exist; the
            ' File.Exists test below then skips loading without a message.
            .CheckFileExists = False

            'Try to register map that has already been loaded from previously
            If recentlyLoadedRegMap <> "" Then
                .InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = recentlyLoadedRegMap.Substring(recentlyLoadedRegMap.LastIndexOf("\") + 1)
            End If
        End With
        If file.ShowDialog = Windows.Forms.DialogResult.OK Then
            If System.IO.File.Exists(file.FileName) Then
                Try
                    'Store recently loaded file
                    recentlyLoadedRegMap = file.FileName
                    GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).ConfigFile = file.FileName
                    'Note: 3-Column txt file is customized for board design, so don't open it in VS
                    Reader = New StreamReader(file.FileName)
                    lineString = Reader.ReadLine
                    ' An empty file makes ReadLine return Nothing, and Substring then throws,
                    ' which the Catch reports as an invalid file. A one-character first line fails
                    ' the same way.
                    Dim commentlines As String = lineString.Substring(0, 2)
                    Select Case commentlines
                        Case "//"
                            commentlines = lineString.Substring(0, 2)
                            ' Skips leading comment lines until the one starting "//CRC32". A
                            ' comment line shorter than seven characters makes Substring throw,
                            ' and a file with no CRC line runs out of lines and throws too.
                            Do While commentlines = "//"
                                If lineString.Substring(0, 7) = "//CRC32" Then
                                    'Skip reading header
                                    Exit Do
                                Else
                                    lineString = Reader.ReadLine
                                    commentlines = lineString.Substring(0, 2)
                                End If
                            Loop
                            ' Drops the ten characters "//CRC32=0x", leaving the stored CRC
                            ' digits.
                            partialString = lineString.Substring(10)
                            'Skip header: "//CRC32=0x4310FF9A"
                            lineString = Reader.ReadLine
                            k = 0
                            ' Values are staged here by address and copied into Buffer only after
                            ' the CRC check, so a mismatched file leaves Buffer untouched.
                            Dim ateValues(255) As String
                            ' The line read just above is the label line after the CRC, so this
                            ' read yields the first data triple.
                            lineString = Reader.ReadLine
                            ' At end of file ReadLine returns Nothing, which VB's = "" treats as
                            ' equal. The loop also stops at a blank line partway through.
                            Do Until lineString = "" 'read until end of file
                                For i = 0 To 2
                                    ' Uses the same character positions as the save side: "0x1A
                                    ' 0x3F 0xFF" gives 0x1A, 0x3F and 0xFF at DataArray(3k) to
                                    ' (3k+2).
                                    DataArray(i + k * 3) = "&H" & lineString.Substring(2 + i * 5, 2)
                                Next
                                ' The address byte picks the slot; as a Byte it is 0 to 255,
                                ' within ateValues.
                                Offset = DataArray(k * 3)
                                If Offset >= ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart And _
                                   Offset <= ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd Then
                                    If Offset = ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_HIGH.Address Or
                                        Offset = ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_LOW.Address Or
                                        Offset = ManhattanSVIDRegisterList.ManhattanSVID.VOUT_OFFSET.Address Or
                                        Offset = ManhattanSVIDRegisterList.ManhattanSVID.RDSON_TC.Address Then
                                        'skip overwriting special register in MTP section
                                    Else
                                        ' Hex re-creates the value as upper-case two-digit text;
                                        ' for example, byte 0x0A becomes "0A".
                                        ateValues(Offset) = Hex(DataArray(k * 3 + 1)).PadLeft(2, "0")
                                    End If
                                End If
                                lineString = Reader.ReadLine
                                k = k + 1
                            Loop

                            'Check for correct CRC
                            CRC32 = CRC32ByteArray(DataArray)
                            ' CRC32ByteArray sees the whole DataArray in the triple layout Save
                            ' builds, and unfilled trailing slots stay 0 and are included. The
                            ' comparison is textual, so the stored CRC must be exactly eight
                            ' upper-case hex digits with nothing after them. A mismatch returns
                            ' before Buffer is touched and before any write to the device.
                            If partialString <> Hex(CRC32).PadLeft(8, "0") Then
                                MsgBox("CRC mismatches. Config file is corrupted")
                                Reader.Close()
                                Exit Sub
                            End If
                            For k = 0 To 255
                                ' Only addresses that are present in the file, in range and not
                                ' special replace their Buffer entries; others keep their previous
                                ' values.
                                If ateValues(k) IsNot Nothing Then GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(k) = ateValues(k)
                            Next
                        ' A HEX file is recognised by ":1", the start of a 16-byte data record.
                        ' Other user levels get only a message, and Buffer is unchanged.
                        Case ":1"
                            'Intel HEX format supported in PowIRCenter V7.3
                            If GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                                k = 0
                                ' The loop ends only on the exact end record. A file that ends
                                ' without it makes ReadLine return Nothing and Substring throw,
                                ' and the Catch reports the file as invalid.
                                Do Until lineString = ":00000001FF"  'read until end of file
                                    Dim bytecount As Integer, dataOffset As Integer
                                    Dim dataIndex As Integer
                                    Checksum = 0
                                    ' Example record ":10002000…": characters 1–2 give bytecount
                                    ' 0x10 = 16, and characters 3–6 give dataOffset 0x0020 = 32,
                                    ' so its bytes land at addresses 32 to 47.
                                    bytecount = "&H" & lineString.Substring(1, 2)
                                    dataOffset = "&H" & lineString.Substring(3, 4)
                                    ' k is reused here as a loop counter. The record type at
                                    ' characters 7–8 is summed into the checksum but not otherwise
                                    ' examined.
                                    For k = 0 To 3
                                        Checksum = Checksum + CInt("&H" & lineString.Substring(k * 2 + 1, 2))
                                    Next

                                    For dataIndex = 0 To bytecount - 1
                                        Offset = dataOffset + dataIndex
                                        If Offset >= ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart And _
                                           Offset <= ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd Then
                                            If Offset = ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_HIGH.Address Or
                                                Offset = ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_LOW.Address Or
                                                Offset = ManhattanSVIDRegisterList.ManhattanSVID.VOUT_OFFSET.Address Or
                                                Offset = ManhattanSVIDRegisterList.ManhattanSVID.RDSON_TC.Address Then
                                                'skip overwriting special register in MTP section
                                            Else
                                                ' Data byte n starts at character 9 + 2n, after the
                                                ' colon, count, offset and type. It is uppercased so
                                                ' HEX values use the same case as the ATE path's
                                                ' Hex() output.
                                                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(Offset) = lineString.Substring(9 + dataIndex * 2, 2).ToUpper
                                            End If
                                        End If
                                        Checksum = Checksum + CInt("&H" & lineString.Substring(9 + dataIndex * 2, 2))
                                    Next
                                    'Checksum calculation
                                    Checksum = ((Checksum Xor 255) + 1) Mod 256
                                    ' After the For loop, dataIndex equals bytecount, so this
                                    ' reads the two characters just past the data, which are the
                                    ' record's checksum. For a 16-byte record that starts at 9 +
                                    ' 32 = 41.
                                    Dim tempChecksumHex As Integer = "&H" & lineString.Substring(9 + dataIndex * 2, 2)
                                    If Checksum <> tempChecksumHex Then
                                        MsgBox("Checksum mismatches. HEX file is corrupted")
                                        Reader.Close()
                                        Exit Sub
                                    Else
                                        'Proceed to next line
                                        lineString = Reader.ReadLine
                                    End If
                                Loop
                            Else
                                MsgBox("Intel hex file format is not supported")
                            End If
                        Case Else
                            ' Three-column layout: elevated users may load any address, with no
                            ' MTP range check, while others are limited to the MTP user range. In
                            ' both cases the third column is ignored.
                            If GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                                Do Until lineString = ""  'read until end of file
                                    ' The address is the text before the first space, read as hex,
                                    ' so "1A 3F FF" gives Offset 26. A line with no space makes
                                    ' IndexOf return -1, and Substring then throws.
                                    Offset = "&H" & lineString.Substring(0, lineString.IndexOf(" "))
                                    'Special register is not overwritten by config file
                                    If Offset = ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_HIGH.Address Or
                                        Offset = ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_LOW.Address Or
                                        Offset = ManhattanSVIDRegisterList.ManhattanSVID.VOUT_OFFSET.Address Or
                                        Offset = ManhattanSVIDRegisterList.ManhattanSVID.RDSON_TC.Address Then
                                        'skip overwriting special register in MTP sectioin
                                    Else
                                        ' The value is the two characters after the first space,
                                        ' so "1A 3F FF" stores "3F" in Buffer(26).
                                        partialString = lineString.Substring(lineString.IndexOf(" ") + 1, 2).ToUpper
                                        GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(Offset) = partialString
                                    End If
                                    lineString = Reader.ReadLine
                                Loop
                            Else
                                'MTP section only
                                Do Until lineString = ""  'read until end of file
                                    Offset = "&H" & lineString.Substring(0, lineString.IndexOf(" "))
                                    If Offset >= ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart And _
                                       Offset <= ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd Then
                                        If Offset = ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_HIGH.Address Or
                                                Offset = ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_LOW.Address Or
                                                Offset = ManhattanSVIDRegisterList.ManhattanSVID.VOUT_OFFSET.Address Or
                                                Offset = ManhattanSVIDRegisterList.ManhattanSVID.RDSON_TC.Address Then
                                            'skip overwriting special register in MTP section
                                        Else
                                            partialString = lineString.Substring(lineString.IndexOf(" ") + 1, 2).ToUpper
                                            GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(Offset) = partialString
                                        End If
                                    End If
                                    lineString = Reader.ReadLine
                                Loop
                            End If
                    End Select

                    'Close read file
                    Reader.Close()
                    ' Set only when the Try finishes. CRC or checksum mismatches and parse errors
                    ' return early, so no device write follows them.
                    fileLoaded = True

                Catch ex As Exception
                    ' Any exception while parsing lands here, including conversion errors from
                    ' non-hex text. The method returns without the device write.
                    MsgBox("Invalid config file.")
                    If Reader IsNot Nothing Then Reader.Close()
                    Exit Sub
                End Try
            End If
            file.Dispose()
            file = Nothing
        End If
        'Load file to device
        If fileLoaded And GlobalVariables.AutoWrite And GlobalVariables.OnlineMode Then 'No update prompt during online mode
            Dim status As Integer
            Dim addressoffset As Integer = 0
            'check for disable sequence
            If (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2) Then 'If PMBus is checked...
                ' The Manhattan register list has no address fields: the image alone, as its full map.
                If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Manhattan" Then
                    status = i2cWriteBlockRegister(0, 256)
                    Exit Sub
                End If
                'Write default address to device to disable sequence, only when address swap is activated
                addressoffset = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ManhattanSVIDRegisterList.ManhattanSVID.SAMPLED_ADDR_OFFSET)
                ' addressoffset comes from GetRegisterValue for SAMPLED_ADDR_OFFSET with no device
                ' read first, unlike the write-all button. The address register is then written on
                ' its own, and i2cAddress is updated from I2C_ADDRESS plus the offset before the
                ' full block write.
                status = i2cWriteRegister(ManhattanSVIDRegisterList.ManhattanSVID.I2C_ADDRESS.Address)
                'Configure the device address, update PMBus addr field correspondingly
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cAddress = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ManhattanSVIDRegisterList.ManhattanSVID.I2C_ADDRESS) + addressoffset
                ' The block write covers addresses 0 to 255 in one call; its status is added to
                ' the address write's status.
                status = status + i2cWriteBlockRegister(0, 256) 'write entire 256 bytes data
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ManhattanSVIDRegisterList.ManhattanSVID.PMBUS_ADDRESS) + addressoffset
            End If
        End If
    End Sub

#End Region

#Region "Config File Comparison"

    Private Sub btnCompareConfig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCompareConfig.Click
        CompareConfigSVID()

    End Sub
    ''' <summary>
    ''' Reads a chosen file into mAlist with the same layout rules as the loader, instead of into
    ''' Buffer. It then compares mAlist with Buffer over the MTP user range, leaving out the four
    ''' special registers, and shows Pass or Fail. Unlike the loader, the ATE path here does not
    ''' check the CRC line, and nothing is written to the device.
    ''' </summary>
    Private Sub CompareConfigSVID()
        Dim k As Integer, Data As Integer
        Dim lineString As String, partialString As String
        Dim Offset As Integer
        Dim Line() As String
        Dim CRC32 As Integer
        Dim i2cData As Integer
        Dim Reader As StreamReader
        Dim passFail As Boolean = True
        ' Expected values by address, filled from the file. Addresses the file does not cover stay
        ' Nothing and mismatch any non-empty Buffer entry.
        Dim mAlist(255) As String
        Dim Checksum As Integer

        Dim file As New OpenFileDialog
        Dim NVMLength As Integer = ManhattanSVIDRegisterList.ManhattanSVID.MtpUserLength - 4
        Dim iByte As Integer
        Dim isProtectionBlock As Integer
        Dim chksumTestFile As Integer, chksumHexFile As Integer
        Dim DataArray(NVMLength * 3 - 1) As Byte

        'Add "txt" as file type
        With file
            .DefaultExt = "txt"
            If GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                .Filter = "3-Column Config File (*.txt)|*.txt|ATE Config File (*.txt)|*.txt|Intel Hex Format (*.hex)|*.hex|" & _
                          "All Supported Files (*.txt; *.hex)|*.txt;*.hex"
            Else
                .Filter = "3-Column Config File (*.txt)|*.txt|ATE Config File (*.txt)|*.txt|All files (*.*)|*.*"
            End If
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False
            'Try to register map that has already been loaded from previously
            If recentlyLoadedRegMap <> "" Then
                .InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = recentlyLoadedRegMap.Substring(recentlyLoadedRegMap.LastIndexOf("\") + 1)
            End If
        End With
        ' Cleared before the dialog, so a cancelled or failed comparison leaves no earlier result
        ' showing.
        lblPassFail.Text = ""
        If file.ShowDialog = Windows.Forms.DialogResult.OK Then
            If System.IO.File.Exists(file.FileName) Then
                Try
                    'Store as most recently loaded file
                    recentlyLoadedRegMap = file.FileName
                    GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).ConfigFile = file.FileName

                    'Note: 3-Column txt file is customized for board design, so don't open it in VS
                    Reader = New StreamReader(file.FileName)
                    lineString = Reader.ReadLine
                    Dim commentlines As String = lineString.Substring(0, 2)
                    Select Case commentlines
                        Case "//"
                            commentlines = lineString.Substring(0, 2)
                            Do While commentlines = "//"
                                If lineString.Substring(0, 7) = "//CRC32" Then
                                    'Skip reading header
                                    Exit Do
                                Else
                                    lineString = Reader.ReadLine
                                    commentlines = lineString.Substring(0, 2)
                                End If
                            Loop
                            partialString = lineString.Substring(10)
                            'Skip header: "//CRC32=0x4310FF9A"
                            lineString = Reader.ReadLine
                            k = 0
                            lineString = Reader.ReadLine
                            ' Same ATE parse as the loader, but the CRC value kept in
                            ' partialString is never compared.
                            Do Until lineString = "" 'read until end of file
                                For i = 0 To 2
                                    DataArray(i + k * 3) = "&H" & lineString.Substring(2 + i * 5, 2)
                                Next
                                Offset = DataArray(k * 3)
                                If Offset >= ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart And _
                                   Offset <= ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd Then
                                    If Offset = ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_HIGH.Address Or
                                       Offset = ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_LOW.Address Or
                                       Offset = ManhattanSVIDRegisterList.ManhattanSVID.VOUT_OFFSET.Address Or
                                       Offset = ManhattanSVIDRegisterList.ManhattanSVID.RDSON_TC.Address Then
                                        'skip overwriting special register in MTP section
                                    Else
                                        mAlist(Offset) = Hex(DataArray(k * 3 + 1)).PadLeft(2, "0")
                                    End If
                                End If
                                lineString = Reader.ReadLine
                                k = k + 1
                            Loop
                        ' A non-elevated user's HEX file leaves mAlist empty without a message, so
                        ' the comparison below reports Fail.
                        Case ":1"
                            'Intel HEX format supported in PowIRCenter V7.3
                            If GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                                k = 0
                                Do Until lineString = ":00000001FF"  'read until end of file
                                    Dim bytecount As Integer, dataOffset As Integer
                                    Dim dataIndex As Integer
                                    Checksum = 0
                                    bytecount = "&H" & lineString.Substring(1, 2)
                                    dataOffset = "&H" & lineString.Substring(3, 4)
                                    For k = 0 To 3
                                        Checksum = Checksum + CInt("&H" & lineString.Substring(k * 2 + 1, 2))
                                    Next

                                    For dataIndex = 0 To bytecount - 1
                                        Offset = dataOffset + dataIndex
                                        If Offset >= ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart And _
                                           Offset <= ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd Then
                                            If Offset = ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_HIGH.Address Or
                                                Offset = ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_LOW.Address Or
                                                Offset = ManhattanSVIDRegisterList.ManhattanSVID.VOUT_OFFSET.Address Or
                                                Offset = ManhattanSVIDRegisterList.ManhattanSVID.RDSON_TC.Address Then
                                                'skip overwriting special register in MTP section
                                            Else
                                                mAlist(Offset) = lineString.Substring(9 + dataIndex * 2, 2).ToUpper
                                            End If
                                        End If
                                        Checksum = Checksum + CInt("&H" & lineString.Substring(9 + dataIndex * 2, 2))
                                    Next
                                    'Checksum calculation
                                    Checksum = ((Checksum Xor 255) + 1) Mod 256
                                    Dim tempChecksumHex As Integer = "&H" & lineString.Substring(9 + dataIndex * 2, 2)
                                    If Checksum <> tempChecksumHex Then
                                        MsgBox("Checksum mismatches. HEX file is corrupted")
                                        Reader.Close()
                                        Exit Sub
                                    Else
                                        'Proceed to next line
                                        lineString = Reader.ReadLine
                                    End If
                                Loop
                            End If
                        ' Elevated users may fill addresses outside the MTP range, but only the
                        ' MTP range is compared below.
                        Case Else
                            If GlobalVariables.Board.UserLevel = "MOUNTAIN" Or GlobalVariables.Board.UserLevel = "POWERUSER" Then
                                Do Until lineString = ""  'read until end of file
                                    Offset = "&H" & lineString.Substring(0, lineString.IndexOf(" "))
                                    'Special register is not overwritten by config file
                                    If Offset = ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_HIGH.Address Or
                                        Offset = ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_LOW.Address Or
                                        Offset = ManhattanSVIDRegisterList.ManhattanSVID.VOUT_OFFSET.Address Or
                                        Offset = ManhattanSVIDRegisterList.ManhattanSVID.RDSON_TC.Address Then
                                        'skip overwriting special register in MTP sectioin
                                    Else
                                        partialString = lineString.Substring(lineString.IndexOf(" ") + 1, 2).ToUpper
                                        mAlist(Offset) = partialString
                                    End If
                                    lineString = Reader.ReadLine
                                Loop
                            Else
                                'MTP section only
                                Do Until lineString = ""  'read until end of file
                                    Offset = "&H" & lineString.Substring(0, lineString.IndexOf(" "))
                                    'Special register is not overwritten by config file
                                    If Offset >= ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart And _
                                       Offset <= ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd Then
                                        If Offset = ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_HIGH.Address Or
                                                Offset = ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_LOW.Address Or
                                                Offset = ManhattanSVIDRegisterList.ManhattanSVID.VOUT_OFFSET.Address Or
                                                Offset = ManhattanSVIDRegisterList.ManhattanSVID.RDSON_TC.Address Then
                                            'skip overwriting special register in MTP section
                                        Else
                                            partialString = lineString.Substring(lineString.IndexOf(" ") + 1, 2).ToUpper
                                            mAlist(Offset) = partialString
                                        End If
                                    End If
                                    lineString = Reader.ReadLine
                                Loop
                            End If
                    End Select
                    'Close read file
                    Reader.Close()
                Catch ex As Exception
                    MsgBox("Invalid config file.")
                    If Reader IsNot Nothing Then Reader.Close()
                    Exit Sub
                End Try
            End If
            ' A parse error returns from the Catch above and leaves the label blank. A missing
            ' file reaches this point with mAlist empty and gives Fail. A HEX checksum mismatch
            ' also returns and leaves the label blank.
            file.Dispose()
            file = Nothing
            'Read NVM Section from GUI
            If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2 Then i2cData = i2cReadAllRegister()

            ' Compares register by register. One mismatch is enough for Fail, and the loop still
            ' runs to the end.
            For Offset = ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd
                'Special register is not compared and overwritten by config file
                If Offset <> ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_HIGH.Address And Offset <> ManhattanSVIDRegisterList.ManhattanSVID.SLOPE_5V_LOW.Address And Offset <> ManhattanSVIDRegisterList.ManhattanSVID.VOUT_OFFSET.Address And Offset <> ManhattanSVIDRegisterList.ManhattanSVID.RDSON_TC.Address Then
                    ' Entries are compared as text, so both sides must use the same two-digit form
                    ' to match; file values are stored upper-case.
                    If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(Offset) <> mAlist(Offset) Then
                        passFail = False
                    End If
                End If
            Next
            'Display Results
            If passFail Then
                lblPassFail.Text = "Pass"
                lblPassFail.ForeColor = Color.Green
            Else
                lblPassFail.Text = "Fail"
                lblPassFail.ForeColor = Color.Red
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Builds the wizard tile when the control loads.
    ''' </summary>
    Private Sub ManhattanSVIDRegMapNonPMBusUC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddControls()

    End Sub

    ''' <summary>
    ''' Creates one tile: a PictureBox with a header Label and a read-only subheader TextBox as
    ''' children, all sized and placed through Xscale and Yscale and all tagged 0. The child
    ''' controls get the same three handlers as the box, so hovering over or clicking the text acts
    ''' like the box itself.
    ''' </summary>
    Private Sub AddControls()
        ' Per-tile arrays indexed by k. They hold one entry each, matching the single pass of the
        ' loop below.
        Dim IconColor() As Color = {Color.FromArgb(251, 176, 65)}
        Dim Icon() As Image = {My.Resources.Mode}
        Dim HeaderString() As String = {"Design Wizard"}
        Dim SubHeaderString() As String = {"Step-by-step guide to designing a complete VR"}
        'Add PictureBox for the first row only
        For k = 0 To 0 'runs for each picture Box
            'Define Control Icons
            Dim Link As New PictureBox
            Link.BorderStyle = BorderStyle.None
            Link.Location = New Point(37 * GlobalVariables.Xscale, 461 * GlobalVariables.Yscale)
            Link.Size = New Size(300 * GlobalVariables.Xscale, 60 * GlobalVariables.Yscale)
            Link.Tag = k
            Link.Image = Icon(k)
            Link.Name = "picBox" & k.ToString
            AddHandler Link.Click, AddressOf GUIpicBox_Click
            AddHandler Link.MouseEnter, AddressOf GUIpicBox_MouseEnter
            AddHandler Link.MouseLeave, AddressOf GUIpicBox_MouseLeave
            PicBox(k) = Link
            Me.Controls.Add(Link)

            Dim Header As New Label
            Header.AutoSize = False
            Header.Size = New Size(240 * GlobalVariables.Xscale, 24 * GlobalVariables.Yscale)
            Header.BackColor = IconColor(k)
            Header.Anchor = AnchorStyles.None
            Header.Font = New Font("Arial Narrow", 14 * GlobalVariables.Xscale, FontStyle.Bold, GraphicsUnit.Point, 0)
            Header.ForeColor = Color.White
            ' Child positions are relative to the PictureBox: the header sits at its top, the
            ' subheader 24 scaled pixels lower, and both are 60 scaled pixels in from the left.
            Header.Location = New Point(60 * GlobalVariables.Xscale, 0)
            Header.Text = HeaderString(k)
            AddHandler Header.MouseEnter, AddressOf GUIpicBox_MouseEnter
            AddHandler Header.MouseLeave, AddressOf GUIpicBox_MouseLeave
            AddHandler Header.Click, AddressOf GUIpicBox_Click
            Header.Tag = k
            IconHeader(k) = Header
            PicBox(k).Controls.Add(Header)

            Dim SubHeader As New TextBox
            SubHeader.ReadOnly = True
            SubHeader.BorderStyle = BorderStyle.None
            SubHeader.BackColor = Color.White
            SubHeader.AutoSize = False
            SubHeader.Size = New Size(240 * GlobalVariables.Xscale, 38 * GlobalVariables.Yscale)
            SubHeader.WordWrap = True
            SubHeader.Multiline = True
            SubHeader.Anchor = AnchorStyles.None
            SubHeader.Font = New Font("Arial", 11 * GlobalVariables.Xscale, FontStyle.Regular, GraphicsUnit.Point, 0)
            SubHeader.ForeColor = Color.Black
            SubHeader.Location = New Point(60 * GlobalVariables.Xscale, 24 * GlobalVariables.Yscale)
            SubHeader.Text = SubHeaderString(k)
            AddHandler SubHeader.MouseEnter, AddressOf GUIpicBox_MouseEnter
            AddHandler SubHeader.MouseLeave, AddressOf GUIpicBox_MouseLeave
            AddHandler SubHeader.Click, AddressOf GUIpicBox_Click
            SubHeader.Tag = k
            IconSubheader(k) = SubHeader
            PicBox(k).Controls.Add(SubHeader)

        Next

    End Sub

    ''' <summary>
    ''' The sender may be the box, the header or the subheader. All three carry the same Tag, so the
    ''' whole tile is highlighted together.
    ''' </summary>
    Private Sub GUIpicBox_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim index As Integer = sender.tag
        PicBox(index).BackColor = Color.LightGray
        IconHeader(index).BackColor = Color.LightGray
        IconHeader(index).ForeColor = Color.Blue
        IconSubheader(index).BackColor = Color.LightGray
    End Sub
    Private Sub GUIpicBox_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim index As Integer = sender.tag
        ' The header's normal colour, restored by index, so it must match the IconColor list in
        ' AddControls.
        Dim IconColor() As Color = {Color.FromArgb(251, 176, 65)}
        PicBox(index).BackColor = Color.White
        IconHeader(index).BackColor = IconColor(index)
        IconHeader(index).ForeColor = Color.White
        IconSubheader(index).BackColor = Color.White
    End Sub
    ''' <summary>
    ''' Chooses a wizard form from the device's part number, asks for confirmation when the tile
    ''' with index 0 is clicked, and shows the chosen form modally.
    ''' </summary>
    Private Sub GUIpicBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim index As Integer = sender.tag
        Dim Showform As System.Windows.Forms.Form

        Dim SVIDWizard As New System.Windows.Forms.Form

        ' Only these part numbers set Showform (the Manhattan parts of ManhattanRegisterMapPolUC open
        ' the Manhattan design wizard). Any other leaves it Nothing, and ShowDialog below then throws.
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber
            Case "IR38165", "IR38163", "IR38363", "IR38365"
                Showform = New SvidWizard
            Case "IR38263", "IR38265"
                Showform = New PvidWizard
            Case "IR38060", "IR38062", "IR38063", "IR38064", "IR38060R3", "IR38062R3", "IR38063R3", "IR38064R3"
                Showform = New ManhattanDesignWizardOld
        End Select

        ' Index 0 is the only tile. Declining disposes the form that was never shown and returns.
        If index = 0 Then
            Dim prompt As MsgBoxResult = MsgBox("WARNING: Disable the device before continuing. Leaving the device enabled while using the Design Wizard may cause issues. Do you wish to continue?", MsgBoxStyle.YesNo)
            If prompt = MsgBoxResult.No Then
                If Showform IsNot Nothing Then Showform.Dispose()
                Exit Sub
            End If
        End If

        ' SVIDWizard is pointed at the chosen wizard, which is shown modally and disposed once it
        ' closes.
        SVIDWizard = Showform
        SVIDWizard.ShowDialog()
        SVIDWizard.Dispose()


    End Sub


    ''' <summary>
    ''' Reads all registers when USB is connected and either i2cOK is 2 or ForceI2cPMBusOk is set.
    ''' Status is -1 without USB, and -2 when neither interface flag allows the read.
    ''' </summary>
    Private Sub btnReadAllRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadAllRegister.Click
        Dim Status As Integer = 0
        'check if USB connected
        If UsbOk Then
            'If PMBus is checked or ForceI2CPMBus, perform a i2c read all register
            If (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2) Or ForceI2cPMBusOk Then
                Status = i2cReadAllRegister()
            Else
                'i2c not enabled
                Status = -2
            End If

        Else
            'USB not connected
            Status = -1
        End If

    End Sub

    ''' <summary>
    ''' Writes the whole image to the device. It needs USB, OnlineMode, and either i2cOK = 2 or
    ''' ForceI2cPMBusOk; Status gets -1 without USB and -2 otherwise.
    ''' </summary>
    Private Sub btnWriteAllRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWriteAllRegister.Click
        Dim Status As Integer
        Dim addressoffset As Integer = 0
        'check if USB connected
        If UsbOk Then
            If ((GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2) Or ForceI2cPMBusOk) And GlobalVariables.OnlineMode Then
                'If i2c is checked and device is online, perform a write all register
                ' The Manhattan register list has no address fields: the image alone, as its full map.
                If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family = "Manhattan" Then
                    Status = i2cWriteBlockRegister(0, 256)
                    Exit Sub
                End If
                ' The address offset is read from the device only when I2C_DISABLE_ADDR_OFFSET is
                ' 0. Otherwise it stays 0, and the stored addresses below use I2C_ADDRESS and
                ' PMBUS_ADDRESS unchanged.
                If GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ManhattanSVIDRegisterList.ManhattanSVID.I2C_DISABLE_ADDR_OFFSET) = 0 Then
                    Status = I2cReadRegister(ManhattanSVIDRegisterList.ManhattanSVID.SAMPLED_ADDR_OFFSET.Address)
                    addressoffset = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ManhattanSVIDRegisterList.ManhattanSVID.SAMPLED_ADDR_OFFSET)
                End If
                'Write default address to device to disable sequence, only when address swap is activated
                Status = i2cWriteRegister(ManhattanSVIDRegisterList.ManhattanSVID.I2C_ADDRESS.Address)
                'Configure the device address, update PMBus addr field correspondingly
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cAddress = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ManhattanSVIDRegisterList.ManhattanSVID.I2C_ADDRESS) + addressoffset
                ' The full 0–255 block write follows the separate address write, in the same order
                ' as the load path's auto-write.
                Status = Status + i2cWriteBlockRegister(0, 256) 'write entire 256 bytes data
                ' The PMBus address of loop 0 is stored with the same offset as the I2C address.
                GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusAddress = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, ManhattanSVIDRegisterList.ManhattanSVID.PMBUS_ADDRESS) + addressoffset
            Else
                'i2c not enabled
                Status = -2
            End If
        Else
            'USB not connected
            Status = -1
        End If

    End Sub
End Class
