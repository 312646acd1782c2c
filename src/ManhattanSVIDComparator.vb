' Shows two 256-cell register maps side by side, fills each one from a text config file, a CRC32
' text file or a read of the selected device, and marks cells whose text differs. The form's load
' handler builds both 16-by-16 label grids and stores each cell label in lblRegMap1 or lblRegMap2
' at its address. Every later handler reads or writes those arrays, so the grids must exist before
' any button is used. Cells are tinted by the ManhattanSVIDRegisterList.ManhattanSVID address
' range they fall in, and the compare pass repaints that tint before it marks mismatches. The two
' config loaders share one remembered folder, the two CRC32 loaders share one remembered file
' path, and both device reads use the status strip label as a busy flag.
Imports System.IO
Public Class ManhattanSVIDComparator

    ''' <summary>
    ''' Cell labels of the left map, indexed by register address; the bound of 255 gives 256 slots,
    ''' 0 to 255. AddRegMap1 fills them, so every entry is Nothing until the form has loaded.
    ''' </summary>
    Dim lblRegMap1(255) As Label
    ''' <summary>
    ''' Cell labels of the right map, indexed the same way and filled by AddRegMap2.
    ''' </summary>
    Dim lblRegMap2(255) As Label
    ''' <summary>
    ''' Full path of the last file chosen in either CRC32 loader; it sets the next CRC32 dialog's
    ''' folder and preselected name. It is stored as soon as the chosen file exists, before parsing,
    ''' so a file that fails to parse is still remembered.
    ''' </summary>
    Dim recentlyLoadedRegMap As String
    ''' <summary>
    ''' Directory of the last config file chosen on either side; both config loaders open there.
    ''' </summary>
    Dim recentConfigDir As String

    ''' <summary>
    ''' Both grids are built here before any button handler can run; the handlers index lblRegMap1
    ''' and lblRegMap2 directly and would find only Nothing without this step.
    ''' </summary>
    Private Sub RegMapCompare_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AddRegMap1()
        AddRegMap2()

    End Sub
    ''' <summary>
    ''' Fills the left grid from a config file in which each line holds a hex address, a space, and
    ''' a value whose first two characters are shown. For example, the line "1A 3f" sets cell 26
    ''' (&amp;H1A) to "3F". Reading stops at the first blank line or at end of file, because
    ''' ReadLine then returns Nothing, which VB's string = treats as equal to "". Cells the file
    ''' does not name keep their previous text.
    ''' </summary>
    Private Sub btnLoadConfig1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadConfig1.Click

        Dim dialog As New OpenFileDialog
        With dialog
            .DefaultExt = "txt"
            .Filter = "Configuration files (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            ' With CheckFileExists off, the dialog can return a name that does not exist; the
            ' File.Exists test below then skips parsing, but the folder is still remembered.
            .CheckFileExists = False
            If recentConfigDir <> "" Then .InitialDirectory = recentConfigDir
        End With

        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            If File.Exists(dialog.FileName) Then ' Path of file to read
                Dim strmreader As StreamReader
                Try
                    strmreader = New StreamReader(dialog.FileName)
                    Dim dataline As String = strmreader.ReadLine
                    Dim intAddr As Integer

                    Do Until dataline = ""
                        ' A line with no space makes IndexOf return -1, so Substring throws, and
                        ' an address above FF indexes past the array; both errors land in the
                        ' Catch, and lines already applied stay applied.
                        intAddr = CInt("&H" & dataline.Substring(0, dataline.IndexOf(" ")))
                        ' Only two characters after the space are kept and uppercased, so "3fxx"
                        ' shows "3F"; fewer than two characters makes Substring throw.
                        lblRegMap1(intAddr).Text = dataline.Substring(dataline.IndexOf(" ") + 1, 2).ToUpper
                        dataline = strmreader.ReadLine()
                    Loop
                    strmreader.Close()
                    ' The caption becomes just the text after the last backslash, and it changes
                    ' only when the whole file has parsed.
                    grp1.Text = dialog.FileName.Substring(dialog.FileName.LastIndexOf("\") + 1)
                Catch ex As Exception
                    If strmreader IsNot Nothing Then strmreader.Close()
                    MsgBox("Invalid config file")
                End Try
            End If
            ' Finds the 1-based position of the last backslash so the folder can be cut from the
            ' path. For "C:\cfg\a.txt" the last "\" is at 7, and Mid(...,1,6) gives "C:\cfg"; a
            ' name with no backslash leaves intTemp at 1 and yields "".
            Dim intTemp As Integer
            intTemp = 1
            For j = 1 To dialog.FileName.Length
                If Mid(dialog.FileName, j, 1) = "\" Then
                    intTemp = j
                End If
            Next j
            ' Runs whether or not the file existed or parsed, so the next config dialog on either
            ' side opens in this folder.
            recentConfigDir = Mid(dialog.FileName, 1, intTemp - 1)
            dialog.Dispose()
            dialog = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Right-grid twin of btnLoadConfig1_Click; it uses the same file format, parsing and folder
    ''' memory, but writes lblRegMap2 and grp2.
    ''' </summary>
    Private Sub btnLoadConfig2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadConfig2.Click

        Dim dialog As New OpenFileDialog
        With dialog
            .DefaultExt = "txt"
            .Filter = "Configuration files (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False
            If recentConfigDir <> "" Then .InitialDirectory = recentConfigDir
        End With

        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            If File.Exists(dialog.FileName) Then ' Path of file to read
                Dim strmreader As StreamReader
                Try
                    strmreader = New StreamReader(dialog.FileName)
                    Dim dataline As String = strmreader.ReadLine
                    Dim intAddr As Integer

                    Do Until dataline = ""
                        intAddr = CInt("&H" & dataline.Substring(0, dataline.IndexOf(" ")))
                        lblRegMap2(intAddr).Text = dataline.Substring(dataline.IndexOf(" ") + 1, 2).ToUpper
                        dataline = strmreader.ReadLine()
                    Loop
                    strmreader.Close()
                    grp2.Text = dialog.FileName.Substring(dialog.FileName.LastIndexOf("\") + 1)
                Catch ex As Exception
                    If strmreader IsNot Nothing Then strmreader.Close()
                    MsgBox("Invalid config file")
                End Try
            End If
            Dim intTemp As Integer
            intTemp = 1
            For j = 1 To dialog.FileName.Length
                If Mid(dialog.FileName, j, 1) = "\" Then
                    intTemp = j
                End If
            Next j
            recentConfigDir = Mid(dialog.FileName, 1, intTemp - 1)
            dialog.Dispose()
            dialog = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Repaints each pair of cells with its region tint, then turns both red (Tomato) wherever the
    ''' two texts differ. The comparison is an exact, case-sensitive string test, so "0a" and "0A"
    ''' count as different; the file loaders uppercase what they read. Select Case takes the first
    ''' range that matches, so an address in two ranges gets the earlier colour, and an address in
    ''' no range keeps its current colour unless its texts differ.
    ''' </summary>
    Private Sub btnCompare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCompare.Click

        Dim intCount As Integer

        For intCount = 0 To 255
            Select Case intCount
                Case Is < ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart
                    lblRegMap1(intCount).BackColor = Color.Khaki
                    lblRegMap2(intCount).BackColor = Color.Khaki
                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To _
                ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd
                    lblRegMap1(intCount).BackColor = Color.PeachPuff
                    lblRegMap2(intCount).BackColor = Color.PeachPuff
                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart To _
                ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd
                    lblRegMap1(intCount).BackColor = Color.LightBlue
                    lblRegMap2(intCount).BackColor = Color.LightBlue
                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyStart To _
                ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyEnd
                    lblRegMap1(intCount).BackColor = Color.BurlyWood
                    lblRegMap2(intCount).BackColor = Color.BurlyWood
                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteStart To _
                ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteEnd
                    lblRegMap1(intCount).BackColor = Color.LightSteelBlue
                    lblRegMap2(intCount).BackColor = Color.LightSteelBlue
            End Select
            ' Applied after the region tint, so a mismatch shows whatever region the address is
            ' in.
            If lblRegMap1(intCount).Text <> lblRegMap2(intCount).Text Then
                lblRegMap1(intCount).BackColor = Color.Tomato
                lblRegMap2(intCount).BackColor = Color.Tomato
            End If
        Next

    End Sub
    ''' <summary>
    ''' Builds the left grid inside grp1: a header row of column digits 0 to F, a left column of row
    ''' labels "0x" to "Fx", and 256 value cells that start as "00". Coordinates are laid out for a
    ''' 408 by 373 box and scaled by grp1's actual size, so the grid follows the size the box was
    ''' given.
    ''' </summary>
    Private Sub AddRegMap1()
        Dim lblFormat, lblValue, lblSvidCode As Label
        Dim sngXratio, sngYRatio As Single
        Dim intCount, intBit As Integer
        ' For example, a box 816 wide gives sngXratio 2, which doubles every x position and width.
        sngXratio = grp1.Size.Width / 408
        sngYRatio = grp1.Size.Height / 373
        For intCount = 0 To 15
            lblSvidCode = New Label
            With lblSvidCode
                .AutoSize = False
                .Anchor = False
                .BorderStyle = BorderStyle.FixedSingle
                .Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .ForeColor = Color.Black
                ' Columns step 22 units while cells are 23 wide, so neighbouring cells overlap by
                ' one unit; rows likewise step 17 with a height of 18.
                .Location = New Point((37 + 22 * intCount) * sngXratio, 23 * sngYRatio)
                .Size = New Size(23 * sngXratio, 18 * sngYRatio)
                .Text = Hex(intCount)
                .TextAlign = ContentAlignment.BottomCenter
            End With
            grp1.Controls.Add(lblSvidCode)
            lblFormat = New Label
            With lblFormat
                .AutoSize = False
                .Anchor = False
                .BorderStyle = BorderStyle.FixedSingle
                .Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .ForeColor = Color.Black
                ' Row labels sit at x 11 and are 25 wide, so they end at 36, just before the first
                ' cell column at 37.
                .Location = New Point(11 * sngXratio, (42 + 17 * intCount) * sngYRatio)
                .Size = New Size(25 * sngXratio, 18 * sngYRatio)
                .Text = Hex(intCount) & "x"
                .TextAlign = ContentAlignment.MiddleRight
            End With
            grp1.Controls.Add(lblFormat)
        Next

        ' The cell for address row*16+col sits at that column and row. For example, address &H3A
        ' (58) is row 3, column 10, at (257, 93) before scaling. The address is kept both in Tag
        ' and as the array index.
        For intCount = 0 To 15
            For intBit = 0 To 15
                lblValue = New Label
                With lblValue
                    .AutoSize = True
                    .BorderStyle = BorderStyle.FixedSingle
                    .Font = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    .ForeColor = Color.Black
                    .Location = New Point((37 + intBit * 22) * sngXratio, (42 + intCount * 17) * sngYRatio)
                    .Text = "00"
                    .Size = New Size(23 * sngXratio, 18 * sngYRatio)
                    .Tag = intCount * 16 + intBit
                End With
                lblRegMap1(intCount * 16 + intBit) = lblValue
                grp1.Controls.Add(lblValue)
            Next
        Next

        ' Initial tint for each address range. The same ranges and colours appear in
        ' btnCompare_Click and both device reads, so all these copies have to change together.
        For intCount = 0 To 255
            Select Case intCount
                Case Is < ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart
                    lblRegMap1(intCount).BackColor = Color.Khaki
                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To _
                ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd
                    lblRegMap1(intCount).BackColor = Color.PeachPuff
                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart To _
                ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd
                    lblRegMap1(intCount).BackColor = Color.LightBlue
                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyStart To _
                ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyEnd
                    lblRegMap1(intCount).BackColor = Color.BurlyWood
                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteStart To _
                ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteEnd
                    lblRegMap1(intCount).BackColor = Color.LightSteelBlue
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Right-grid twin of AddRegMap1, placed and scaled by grp2 and stored in lblRegMap2.
    ''' </summary>
    Private Sub AddRegMap2()
        Dim lblFormat, lblValue, lblSvidCode As Label
        Dim sngXratio, sngYRatio As Single
        Dim intCount, intBit As Integer
        sngXratio = grp2.Size.Width / 408
        sngYRatio = grp2.Size.Height / 373
        For intCount = 0 To 15
            lblSvidCode = New Label
            With lblSvidCode
                .AutoSize = False
                .Anchor = False
                .BorderStyle = BorderStyle.FixedSingle
                .Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .ForeColor = Color.Black
                .Location = New Point((37 + 22 * intCount) * sngXratio, 23 * sngYRatio)
                .Size = New Size(23 * sngXratio, 18 * sngYRatio)
                .Text = Hex(intCount)
                .TextAlign = ContentAlignment.BottomCenter
            End With
            grp2.Controls.Add(lblSvidCode)
            lblFormat = New Label
            With lblFormat
                .AutoSize = False
                .Anchor = False
                .BorderStyle = BorderStyle.FixedSingle
                .Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .ForeColor = Color.Black
                .Location = New Point(11 * sngXratio, (42 + 17 * intCount) * sngYRatio)
                .Size = New Size(25 * sngXratio, 18 * sngYRatio)
                .Text = Hex(intCount) & "x"
                .TextAlign = ContentAlignment.MiddleRight
            End With
            grp2.Controls.Add(lblFormat)
        Next

        For intCount = 0 To 15
            For intBit = 0 To 15
                lblValue = New Label
                With lblValue
                    .AutoSize = True
                    .BorderStyle = BorderStyle.FixedSingle
                    .Font = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    .ForeColor = Color.Black
                    .Location = New Point((37 + intBit * 22) * sngXratio, (42 + intCount * 17) * sngYRatio)
                    .Text = "00"
                    .Size = New Size(23 * sngXratio, 18 * sngYRatio)
                    .Tag = intCount * 16 + intBit
                End With
                lblRegMap2(intCount * 16 + intBit) = lblValue
                grp2.Controls.Add(lblValue)
            Next
        Next

        For intCount = 0 To 255
            Select Case intCount
                Case Is < ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart
                    lblRegMap2(intCount).BackColor = Color.Khaki
                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To _
                ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd
                    lblRegMap2(intCount).BackColor = Color.PeachPuff
                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart To _
                ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd
                    lblRegMap2(intCount).BackColor = Color.LightBlue
                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyStart To _
                ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyEnd
                    lblRegMap2(intCount).BackColor = Color.BurlyWood
                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteStart To _
                ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteEnd
                    lblRegMap2(intCount).BackColor = Color.LightSteelBlue
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Reads the register map into the left grid. When the selected device's i2cOK is 2 or
    ''' ForceI2cPMBusOk is set, and OnlineMode is on, i2cReadAllRegister runs and its status picks
    ''' the branch: 0 copies Device(...).Buffer into the cells, -1 shows a USB message, and any
    ''' other value shows a device message. Offline, intStatus keeps its default 0, so the cells
    ''' show the buffer as it stands and the caption reads "Buffer Registers".
    ''' </summary>
    Private Sub btnReadReg1_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles btnReadReg1.Click

        ' Read the content of entire register (or memory)
        Dim intStatus As Integer
        Dim strRegister As String
        Dim intAddr As Integer

        ' An orange status strip marks a read in progress, so a second click while it is orange
        ' returns at once. Each path below ends by setting the colour back to White, which
        ' releases the flag.
        If tssMessage.BackColor = Color.Orange Then
            Return
        End If

        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Wait..."

        ' The parentheses make this (i2cOK = 2 Or ForceI2cPMBusOk) And OnlineMode; VB's Or and And
        ' evaluate both sides.
        If (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk) And GlobalVariables.OnlineMode Then
            intStatus = i2cReadAllRegister() ' read all the registers
            strRegister = "Device Registers"
        Else
            strRegister = "Buffer Registers"
        End If

        Select Case intStatus
            Case 0

                ' Region tints are reapplied here, which also clears any red left on this grid by
                ' an earlier compare.
                For intAddr = 0 To 255
                    lblRegMap1(intAddr).Text = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(intAddr)
                    Select Case intAddr
                        Case Is < ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart
                            lblRegMap1(intAddr).BackColor = Color.Khaki
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To _
                        ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd
                            lblRegMap1(intAddr).BackColor = Color.PeachPuff
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart To _
                        ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd
                            lblRegMap1(intAddr).BackColor = Color.LightBlue
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyStart To _
                        ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyEnd
                            lblRegMap1(intAddr).BackColor = Color.BurlyWood
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteStart To _
                        ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteEnd
                            lblRegMap1(intAddr).BackColor = Color.LightSteelBlue
                    End Select
                Next intAddr
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
                tssMessage.BackColor = Color.White
                ' The caption changes only on success, so after an error it still names the
                ' previous source.
                grp1.Text = strRegister
            Case -1
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
                tssMessage.BackColor = Color.White
            Case Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
                tssMessage.BackColor = Color.White
        End Select
        tssMessage.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Right-grid twin of btnReadReg1_Click; it uses the same busy flag, conditions and status
    ''' handling, but fills lblRegMap2 and grp2.
    ''' </summary>
    Private Sub btnReadReg2_Click( _
    ByVal sender As System.Object, _
    ByVal e As System.EventArgs) _
    Handles btnReadReg2.Click

        ' Read the content of entire register (or memory)
        Dim intStatus As Integer
        Dim strRegister As String
        Dim intAddr As Integer

        If tssMessage.BackColor = Color.Orange Then
            Return
        End If

        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Wait..."

        If (GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk) And GlobalVariables.OnlineMode Then
            intStatus = i2cReadAllRegister() ' read all the registers
            strRegister = "Device Registers"
        Else
            strRegister = "Buffer Registers"
        End If

        Select Case intStatus
            Case 0

                For intAddr = 0 To 255
                    lblRegMap2(intAddr).Text = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Buffer(intAddr)
                    Select Case intAddr
                        Case Is < ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart
                            lblRegMap2(intAddr).BackColor = Color.Khaki
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To _
                        ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd
                            lblRegMap2(intAddr).BackColor = Color.PeachPuff
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart To _
                        ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd
                            lblRegMap2(intAddr).BackColor = Color.LightBlue
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyStart To _
                        ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyEnd
                            lblRegMap2(intAddr).BackColor = Color.BurlyWood
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteStart To _
                        ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteEnd
                            lblRegMap2(intAddr).BackColor = Color.LightSteelBlue
                    End Select
                Next intAddr
                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
                tssMessage.BackColor = Color.White
                grp2.Text = strRegister
            Case -1
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
                tssMessage.BackColor = Color.White
            Case Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
                tssMessage.BackColor = Color.White
        End Select
        tssMessage.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Loads the left grid from a CRC32 text file in three sections. The first is leading "//"
    ''' lines up to one that starts with "//CRC32", the second is lines up to the next "//" line,
    ''' and the third is data lines up to a blank line or end of file. Lines in the last two
    ''' sections are read as three two-digit hex fields at offsets 2, 7 and 12, which fits a line
    ''' such as "0x1A 0x3F 0x00". In a data line the first field is the address and the second,
    ''' uppercased, becomes that cell's text, so the example sets cell 26 to "3F".
    ''' </summary>
    Private Sub btnLoadCRC321_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadCRC321.Click
        Dim i As Integer
        Dim j As Integer
        Dim intTemp As Integer
        Dim strData As String
        Dim strValue As String
        Dim strFileName As String
        Dim sr As StreamReader
        Dim strFileLine As String
        Dim strKeyWord As String
        Dim strCRC32 As String
        ' Receives three bytes per line from the middle and data sections, at indexes j*3 to
        ' j*3+2, where j counts lines across both sections.
        Dim strSize(212) As Byte

        Dim Dialog As New OpenFileDialog
        With Dialog
            .DefaultExt = "txt"
            .Filter = "CRC32 files (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False
            ' Reopens in the folder of the last CRC32 file and preselects its name; here
            ' GetDirectoryName splits the path, where the config loaders scan for the backslash
            ' themselves.
            If recentlyLoadedRegMap <> "" Then
                .InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = recentlyLoadedRegMap.Substring(recentlyLoadedRegMap.LastIndexOf("\") + 1)
            End If
        End With

        If Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Path of text file to read
            If File.Exists(Dialog.FileName) Then
                recentlyLoadedRegMap = Dialog.FileName
                sr = New StreamReader(Dialog.FileName)
                Try
                    strFileLine = sr.ReadLine()
                    ' The Catch below reports any error, and cells written so far keep their new
                    ' text. Errors come from a line shorter than two characters, a "//"
                    ' line shorter than seven, or end of file before the data ends, since ReadLine
                    ' then gives Nothing.
                    strKeyWord = strFileLine.Substring(0, 2)

                    ' If the first line does not start with "//", this loop is skipped and the
                    ' CRC32 text is taken from that first line.
                    Do While strKeyWord = "//"
                        If strFileLine.Substring(0, 7) = "//CRC32" Then Exit Do
                        strFileLine = sr.ReadLine()
                        strKeyWord = strFileLine.Substring(0, 2)
                    Loop
                    ' Keeps everything from character 10 of that line onward; a line shorter than
                    ' 10 characters makes Substring throw.
                    strCRC32 = strFileLine.Substring(10)

                    strFileLine = sr.ReadLine()
                    strKeyWord = strFileLine.Substring(0, 2)
                    j = 0
                    ' j carries on from this loop into the data section, so the data bytes are
                    ' stored after the middle section's bytes in strSize.
                    Do While strKeyWord <> "//"
                        For i = 0 To 2
                            strSize(i + j * 3) = CByte("&H" & strFileLine.Substring(2 + i * 5, 2))
                        Next
                        strFileLine = sr.ReadLine()
                        strKeyWord = strFileLine.Substring(0, 2)
                        j = j + 1
                    Loop

                    ' Skips the "//" line that closes the middle section; that separator line
                    ' holds no data.
                    strFileLine = sr.ReadLine()
                    Do Until strFileLine = ""

                        For i = 0 To 2
                            strSize(i + j * 3) = CByte("&H" & strFileLine.Substring(2 + i * 5, 2))
                        Next

                        ' The address comes from the first field, so "1A" gives 26; a value above
                        ' FF indexes past lblRegMap1 and ends in the Catch. The third field must
                        ' still parse as a hex byte above, or the line fails before any cell is
                        ' written.
                        intTemp = CInt("&H" & strFileLine.Substring(2, 2))
                        strFileName = strFileLine.Substring(7, 2).ToUpper

                        lblRegMap1(intTemp).Text = strFileName

                        strFileLine = sr.ReadLine()
                    Loop
                    grp1.Text = Dialog.FileName.Substring(Dialog.FileName.LastIndexOf("\") + 1)

                Catch ex As Exception
                    MsgBox("Invalid CRC32 file")
                Finally
                    ' Finally closes the reader on both the success path and the error path.
                    sr.Close()
                End Try
            End If

            Dialog.Dispose()
            Dialog = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Right-grid twin of btnLoadCRC321_Click, with the same file format, parsing and error
    ''' handling; it writes lblRegMap2 and grp2 and shares recentlyLoadedRegMap with the left
    ''' loader.
    ''' </summary>
    Private Sub btnLoadCRC322_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadCRC322.Click
        Dim i As Integer
        Dim j As Integer
        Dim intTemp As Integer
        Dim strData As String
        Dim strValue As String
        Dim strFileName As String
        Dim sr As StreamReader
        Dim strFileLine As String
        Dim strKeyWord As String
        Dim strCRC32 As String
        Dim strSize(212) As Byte

        Dim Dialog As New OpenFileDialog
        With Dialog
            .DefaultExt = "txt"
            .Filter = "CRC32 files (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False
            If recentlyLoadedRegMap <> "" Then
                .InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = recentlyLoadedRegMap.Substring(recentlyLoadedRegMap.LastIndexOf("\") + 1)
            End If
        End With

        If Dialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            'Path of text file to read
            If File.Exists(Dialog.FileName) Then
                recentlyLoadedRegMap = Dialog.FileName
                sr = New StreamReader(Dialog.FileName)
                Try
                    strFileLine = sr.ReadLine()
                    strKeyWord = strFileLine.Substring(0, 2)

                    Do While strKeyWord = "//"
                        If strFileLine.Substring(0, 7) = "//CRC32" Then Exit Do
                        strFileLine = sr.ReadLine()
                        strKeyWord = strFileLine.Substring(0, 2)
                    Loop
                    strCRC32 = strFileLine.Substring(10)

                    strFileLine = sr.ReadLine()
                    strKeyWord = strFileLine.Substring(0, 2)
                    j = 0
                    Do While strKeyWord <> "//"
                        For i = 0 To 2
                            strSize(i + j * 3) = CByte("&H" & strFileLine.Substring(2 + i * 5, 2))
                        Next
                        strFileLine = sr.ReadLine()
                        strKeyWord = strFileLine.Substring(0, 2)
                        j = j + 1
                    Loop

                    strFileLine = sr.ReadLine()
                    Do Until strFileLine = ""

                        For i = 0 To 2
                            strSize(i + j * 3) = CByte("&H" & strFileLine.Substring(2 + i * 5, 2))
                        Next

                        intTemp = CInt("&H" & strFileLine.Substring(2, 2))
                        strFileName = strFileLine.Substring(7, 2).ToUpper

                        lblRegMap2(intTemp).Text = strFileName

                        strFileLine = sr.ReadLine()
                    Loop
                    grp2.Text = Dialog.FileName.Substring(Dialog.FileName.LastIndexOf("\") + 1)

                Catch ex As Exception
                    MsgBox("Invalid CRC32 file")
                Finally
                    sr.Close()
                End Try
            End If

            Dialog.Dispose()
            Dialog = Nothing
        End If

    End Sub

End Class
