''' <summary>
''' Shows two 16-by-16 grids of two-digit hex labels side by side, one per group box, and marks the
''' register addresses where their texts differ. Each grid can be filled from a config text file,
''' from a CRC32 text file, or from the selected device's register buffer after an optional full
''' register read. Every loader comes as a map-1 and map-2 pair that differ only in the label array
''' and group box they touch. The arrays lblRegMap1 and lblRegMap2, indexed by register address
''' 0–255, are the state all handlers share, and the Load handler must build them before any loader
''' or Compare can use them. Region colours come from the register-list constants of the selected
''' device's Family, and Compare repaints them before marking mismatches in Tomato.
''' </summary>
Public Class ManhattanMapViewComparator

    ''' <summary>
    ''' Label array for the left grid: bounds 0 to 255 give 256 slots, one per register address. The
    ''' index is Row * 16 + Col, so address &amp;H3A (58) is row 3, column 10. AddRegMap1 fills the
    ''' array, and every other handler reads it by address.
    ''' </summary>
    Dim lblRegMap1(255) As Label
    ''' <summary>
    ''' Label array for the right grid, laid out exactly like lblRegMap1 and filled by AddRegMap2.
    ''' </summary>
    Dim lblRegMap2(255) As Label
    ''' <summary>
    ''' Full path of the last CRC32 file chosen in either CRC32 loader. It is used to preselect both
    ''' the folder and the file name the next time either dialog opens. While it is empty, the
    ''' dialog opens at its default location.
    ''' </summary>
    Dim recentlyLoadedRegMap As String
    ''' <summary>
    ''' Directory of the last config file chosen for either map. Both config loaders open their
    ''' dialog here.
    ''' </summary>
    Dim recentConfigDir As String
    '===========================================================
    '===========================================================
    '===========================================================
    Private Sub RegMapCompare_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        '------------------------------------------------------
        Call AddRegMap1()
        ' Both grids must exist before any button handler runs, because every handler indexes the
        ' label arrays directly. Both builders also read Device(SelectedDeviceIndex), so that
        ' index must be valid when the form loads.
        Call AddRegMap2()
        '------------------------------------------------------
    End Sub
    '===========================================================
    Private Sub btnLoadConfig1_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadConfig1.Click
        ' Loads a config text file into the left grid. On each line, the text before the first
        ' space is read as a hex address and the next two characters become that label's text,
        ' upper-cased. For example, the line "1A 3f" gives Index = CInt("&H1A") = 26 and sets
        ' lblRegMap1(26).Text to "3F". Addresses the file does not mention keep their previous
        ' text.
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim data, DataSplit As String
        Dim i, Index, DirIndex, m As Integer

        With OpenFileDialog1
            .DefaultExt = "txt"
            .Filter = "Configuration files (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            ' The dialog accepts names of files that do not exist, which is why File.Exists is
            ' checked before reading. A missing file loads nothing but still updates
            ' recentConfigDir.
            .CheckFileExists = False
            If recentConfigDir <> "" Then .InitialDirectory = recentConfigDir
        End With

        If OpenFileDialog1.ShowDialog = DialogResult.OK Then

            If System.IO.File.Exists(OpenFileDialog1.FileName) Then
                Dim objReader As IO.StreamReader

                Try ' Manage Reader (open / close / dispose)
                    objReader = New System.IO.StreamReader(OpenFileDialog1.FileName)
                    Do
                        data = objReader.ReadLine
                        ' ReadLine returns Nothing at end of file, and VB compares Nothing equal
                        ' to "", so both a blank line and end of file stop the loop. Any lines
                        ' after a blank line are ignored.
                        If data = "" Then Exit Do
                        ' A line with no space makes IndexOf return -1, and Substring(0, -1) then
                        ' throws. An address above FF throws on the array bound. Both cases land
                        ' in the Catch, and labels set from earlier lines keep their new text.
                        Index = CInt("&H" & data.Substring(0, data.IndexOf(" ")))
                        ' Exactly two characters after the first space are taken, and anything
                        ' beyond them is ignored. If fewer than two characters follow the space,
                        ' Substring throws and the file is reported as invalid.
                        DataSplit = data.Substring(data.IndexOf(" ") + 1, 2)
                        '------------------------------
                        lblRegMap1(Index).Text = DataSplit.ToUpper
                    Loop
                    objReader.Close()
                    ' The group box caption becomes the bare file name, the part after the last
                    ' backslash. It is set only when the whole file is read without an exception.
                    grp1.Text = OpenFileDialog1.FileName.Substring(OpenFileDialog1.FileName.LastIndexOf("\") + 1)

                Catch Excep As Exception
                    ' On a parse failure the reader is closed here, because Close is not reached
                    ' inside the Try. Then a single message box is shown.
                    If objReader IsNot Nothing Then objReader.Close()
                    MsgBox("Invalid config file")
                End Try

            End If

            'save the FileDir
            DirIndex = 1
            ' Finds the 1-based position of the last backslash. For "C:\cfg\a.txt" the last "\" is
            ' at position 7, so Mid(..., 1, 6) gives "C:\cfg". A name with no backslash leaves
            ' DirIndex at 1, and Mid(..., 1, 0) stores an empty string. This step runs even when
            ' the file was missing or invalid.
            For i = 1 To OpenFileDialog1.FileName.Length
                If Mid(OpenFileDialog1.FileName, i, 1) = "\" Then DirIndex = i
            Next
            recentConfigDir = Mid(OpenFileDialog1.FileName, 1, DirIndex - 1)
            OpenFileDialog1.Dispose()
            OpenFileDialog1 = Nothing
        End If
    End Sub
    '===========================================================
    Private Sub btnLoadConfig2_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadConfig2.Click
        ' Same parsing and directory handling as the left-grid config loader, but it writes
        ' lblRegMap2 and grp2. Both loaders share recentConfigDir, so choosing a file on either
        ' side moves the start folder of both dialogs.
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim data, DataSplit As String
        Dim i, Index, DirIndex, m As Integer

        With OpenFileDialog1
            .DefaultExt = "txt"
            .Filter = "Configuration files (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False
            If recentConfigDir <> "" Then .InitialDirectory = recentConfigDir
        End With

        If OpenFileDialog1.ShowDialog = DialogResult.OK Then

            If System.IO.File.Exists(OpenFileDialog1.FileName) Then
                Dim objReader As IO.StreamReader

                Try ' Manage Reader (open / close / dispose)
                    objReader = New System.IO.StreamReader(OpenFileDialog1.FileName)
                    Do
                        data = objReader.ReadLine
                        If data = "" Then Exit Do
                        ' The address is parsed as hex after "&H", so its digits are taken as base
                        ' 16. Any value outside 0–FF leaves the 256-slot array and raises the
                        ' error reported below.
                        Index = CInt("&H" & data.Substring(0, data.IndexOf(" ")))
                        DataSplit = data.Substring(data.IndexOf(" ") + 1, 2)
                        '------------------------------
                        lblRegMap2(Index).Text = DataSplit.ToUpper
                    Loop
                    objReader.Close()
                    ' Only the right group box caption changes. The left grid and its caption stay
                    ' as they were.
                    grp2.Text = OpenFileDialog1.FileName.Substring(OpenFileDialog1.FileName.LastIndexOf("\") + 1)

                Catch Excep As Exception
                    If objReader IsNot Nothing Then objReader.Close()
                    MsgBox("Invalid config file")
                End Try

            End If

            'save the FileDir
            DirIndex = 1
            For i = 1 To OpenFileDialog1.FileName.Length
                If Mid(OpenFileDialog1.FileName, i, 1) = "\" Then DirIndex = i
            Next
            ' The shared directory is overwritten even if the left loader last set it.
            recentConfigDir = Mid(OpenFileDialog1.FileName, 1, DirIndex - 1)
            OpenFileDialog1.Dispose()
            OpenFileDialog1 = Nothing
        End If
    End Sub
    '===========================================================
    Private Sub btnCompare_Click(sender As System.Object, e As System.EventArgs) Handles btnCompare.Click
        ' Recolours both grids and marks differences. For each address 0–255, it first applies the
        ' region colour chosen by the family's register-list ranges, then overrides both labels
        ' with Tomato when their texts differ. Because the region colour is reapplied first,
        ' running Compare again after reloading clears earlier Tomato marks on addresses that now
        ' match and lie in a listed range.
        Dim i As Integer
        Dim InterfaceType As String

        ' A Family of exactly "ManhattanSVID" selects the ManhattanSVIDRegisterList constants. Any
        ' other value, including an empty one, falls to the ManhattanRegisterList branch.
        InterfaceType = Device(SelectedDeviceIndex).Family
        Select Case (InterfaceType)
            Case "ManhattanSVID"
                For i = 0 To 255

                    Select Case (i)
                        ' Select Case takes the first matching branch. Every address below
                        ' MtpUserStart is tinted as a system register, and if any later ranges
                        ' overlap, the earlier branch wins.
                        Case Is < ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart ' System Reg
                            lblRegMap1(i).BackColor = Color.Khaki
                            lblRegMap2(i).BackColor = Color.Khaki

                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd ' User
                            lblRegMap1(i).BackColor = Color.PeachPuff
                            lblRegMap2(i).BackColor = Color.PeachPuff

                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd ' Factory
                            lblRegMap1(i).BackColor = Color.LightBlue
                            lblRegMap2(i).BackColor = Color.LightBlue

                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyEnd
                            lblRegMap1(i).BackColor = Color.BurlyWood
                            lblRegMap2(i).BackColor = Color.BurlyWood

                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteEnd
                            lblRegMap1(i).BackColor = Color.LightSteelBlue
                            lblRegMap2(i).BackColor = Color.LightSteelBlue
                        ' An address in no listed range keeps whatever BackColor it already had.
                        Case Else
                    End Select

                    ' Texts are compared per address, whatever the region. For example, if address
                    ' &H10 shows "3F" on the left and "40" on the right, both labels turn Tomato.
                    If lblRegMap1(i).Text <> lblRegMap2(i).Text Then
                        lblRegMap1(i).BackColor = Color.Tomato
                        lblRegMap2(i).BackColor = Color.Tomato
                    End If

                Next

            ' Same colouring and mismatch marking as the SVID branch, with the range bounds taken
            ' from ManhattanRegisterList.
            Case Else ' Manhattan
                For i = 0 To 255

                    Select Case (i)
                        Case Is < ManhattanRegisterList.Manhattan.MtpUserStart ' System Reg
                            lblRegMap1(i).BackColor = Color.Khaki
                            lblRegMap2(i).BackColor = Color.Khaki

                        Case ManhattanRegisterList.Manhattan.MtpUserStart To ManhattanRegisterList.Manhattan.MtpUserEnd ' User
                            lblRegMap1(i).BackColor = Color.PeachPuff
                            lblRegMap2(i).BackColor = Color.PeachPuff

                        Case ManhattanRegisterList.Manhattan.MtpMfrStart To ManhattanRegisterList.Manhattan.MtpMfrEnd ' Factory
                            lblRegMap1(i).BackColor = Color.LightBlue
                            lblRegMap2(i).BackColor = Color.LightBlue

                        Case ManhattanRegisterList.Manhattan.MtpReadOnlyStart To ManhattanRegisterList.Manhattan.MtpReadOnlyEnd
                            lblRegMap1(i).BackColor = Color.BurlyWood
                            lblRegMap2(i).BackColor = Color.BurlyWood

                        Case ManhattanRegisterList.Manhattan.MtpReadWriteStart To ManhattanRegisterList.Manhattan.MtpReadWriteEnd
                            lblRegMap1(i).BackColor = Color.LightSteelBlue
                            lblRegMap2(i).BackColor = Color.LightSteelBlue
                        Case Else
                    End Select

                    If lblRegMap1(i).Text <> lblRegMap2(i).Text Then
                        lblRegMap1(i).BackColor = Color.Tomato
                        lblRegMap2(i).BackColor = Color.Tomato
                    End If

                Next
        End Select
    End Sub
    '===========================================================
    Private Sub AddRegMap1()
        ' Builds the left grid inside grp1. It creates 16 column headers, 16 row headers and 256
        ' value cells, then tints the cells by register region. Positions and sizes are defined
        ' for a 408 by 373 layout and scaled to the group box's actual size.
        Dim AddLbl, AddLblCol, AddLblRow As Label
        Dim i, j, k, m, Row, Col As Integer
        Dim InterfaceType As String
        Dim Xratio, Yratio As Single

        ' These are scale factors from the 408 by 373 base layout. For a grp1 816 pixels wide,
        ' Xratio is 2, so column 3 starts at (37 + 66) * 2 = 206 pixels. Scaled coordinates are
        ' converted to whole pixels when the Point and Size are built.
        Xratio = grp1.Size.Width / 408
        Yratio = grp1.Size.Height / 373

        For Col = 0 To 15 ' reg map column and row labels
            AddLblCol = New Label
            With AddLblCol
                .AutoSize = False
                .Anchor = AnchorStyles.None
                .BorderStyle = BorderStyle.FixedSingle
                .Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .ForeColor = Color.Black
                ' The column header x uses the same 37 + 22 * Col formula as the value cells, so
                ' each header sits directly above its column.
                .Location = New Point((37 + 22 * Col) * Xratio, 23 * Yratio)
                .Size = New Size(23 * Xratio, 18 * Yratio)
                ' Hex(Col) gives a single digit "0" to "F", which is the low nibble of every
                ' address in that column.
                .Text = Hex(Col)
                .TextAlign = ContentAlignment.BottomCenter
            End With
            grp1.Controls.Add(AddLblCol)

            AddLblRow = New Label
            With AddLblRow
                .AutoSize = False
                .Anchor = AnchorStyles.None
                .BorderStyle = BorderStyle.FixedSingle
                .Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .ForeColor = Color.Black
                ' Row headers sit at x = 11 and step down by 17, matching the value-cell rows.
                .Location = New Point(11 * Xratio, (42 + 17 * Col) * Yratio)
                .Size = New Size(25 * Xratio, 18 * Yratio)
                ' A header "3x" marks the row holding addresses &H30 to &H3F.
                .Text = Hex(Col) & "x"
                .TextAlign = ContentAlignment.MiddleRight
            End With
            grp1.Controls.Add(AddLblRow)
        Next Col

        For Row = 0 To 15
            For Col = 0 To 15
                AddLbl = New Label
                With AddLbl
                    .AutoSize = True
                    .BorderStyle = BorderStyle.FixedSingle
                    .Font = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    .ForeColor = Color.Black
                    ' Cells step 22 units across and 17 down but are 23 by 18 units in size, so
                    ' neighbouring borders overlap by one unit.
                    .Location = New Point((37 + Col * 22) * Xratio, (42 + Row * 17) * Yratio)
                    .Text = "00"
                    .Size = New Size(23 * Xratio, 18 * Yratio)
                    ' Tag and array slot both hold the register address. For example, Row 2, Col 5
                    ' gives 37 = &H25, which sits under header "5" on row "2x".
                    .Tag = Row * 16 + Col
                    ' Storing the label in the array is what lets the loaders and Compare reach it
                    ' by register number.
                    lblRegMap1(Row * 16 + Col) = AddLbl

                End With
                grp1.Controls.Add(AddLbl)
            Next Col
        Next Row

        '-------------------------------------
        InterfaceType = Device(SelectedDeviceIndex).Family
        ' Applies the initial region tint to the left grid only, using the same ranges as Compare
        ' but without any mismatch check.
        Select Case (InterfaceType)
            Case "ManhattanSVID"
                For i = 0 To 255

                    Select Case (i)
                        Case Is < ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart ' System Reg
                            lblRegMap1(i).BackColor = Color.Khaki

                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd ' User
                            lblRegMap1(i).BackColor = Color.PeachPuff

                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd ' Factory
                            lblRegMap1(i).BackColor = Color.LightBlue

                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyEnd
                            lblRegMap1(i).BackColor = Color.BurlyWood

                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteEnd
                            lblRegMap1(i).BackColor = Color.LightSteelBlue
                        Case Else
                    End Select
                Next
            Case Else ' Manhattan
                For i = 0 To 255

                    Select Case (i)
                        Case Is < ManhattanRegisterList.Manhattan.MtpUserStart ' System Reg
                            lblRegMap1(i).BackColor = Color.Khaki

                        Case ManhattanRegisterList.Manhattan.MtpUserStart To ManhattanRegisterList.Manhattan.MtpUserEnd ' User
                            lblRegMap1(i).BackColor = Color.PeachPuff

                        Case ManhattanRegisterList.Manhattan.MtpMfrStart To ManhattanRegisterList.Manhattan.MtpMfrEnd ' Factory
                            lblRegMap1(i).BackColor = Color.LightBlue

                        Case ManhattanRegisterList.Manhattan.MtpReadOnlyStart To ManhattanRegisterList.Manhattan.MtpReadOnlyEnd
                            lblRegMap1(i).BackColor = Color.BurlyWood

                        Case ManhattanRegisterList.Manhattan.MtpReadWriteStart To ManhattanRegisterList.Manhattan.MtpReadWriteEnd
                            lblRegMap1(i).BackColor = Color.LightSteelBlue
                        Case Else
                    End Select
                Next
        End Select


    End Sub
    '===========================================================
    Private Sub AddRegMap2()
        ' Builds the right grid in grp2 the same way as the left one. It is scaled to grp2's own
        ' size, so two group boxes of different sizes each get a grid fitted to them.
        Dim AddLbl, AddLblCol, AddLblRow As Label
        Dim i, j, k, m, Row, Col As Integer
        Dim InterfaceType As String
        Dim Xratio, Yratio As Single

        Xratio = grp2.Size.Width / 408
        Yratio = grp2.Size.Height / 373

        For Col = 0 To 15 ' reg map column and row labels
            AddLblCol = New Label
            With AddLblCol
                .AutoSize = False
                .Anchor = AnchorStyles.None
                .BorderStyle = BorderStyle.FixedSingle
                .Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .ForeColor = Color.Black
                .Location = New Point((37 + 22 * Col) * Xratio, 23 * Yratio)
                .Size = New Size(23 * Xratio, 18 * Yratio)
                .Text = Hex(Col)
                .TextAlign = ContentAlignment.BottomCenter
            End With
            grp2.Controls.Add(AddLblCol)

            AddLblRow = New Label
            With AddLblRow
                .AutoSize = False
                .Anchor = AnchorStyles.None
                .BorderStyle = BorderStyle.FixedSingle
                .Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
                .ForeColor = Color.Black
                .Location = New Point(11 * Xratio, (42 + 17 * Col) * Yratio)
                .Size = New Size(25 * Xratio, 18 * Yratio)
                .Text = Hex(Col) & "x"
                .TextAlign = ContentAlignment.MiddleRight
            End With
            grp2.Controls.Add(AddLblRow)
        Next Col

        For Row = 0 To 15
            For Col = 0 To 15
                AddLbl = New Label
                With AddLbl
                    .AutoSize = True
                    .BorderStyle = BorderStyle.FixedSingle
                    .Font = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
                    .ForeColor = Color.Black
                    .Location = New Point((37 + Col * 22) * Xratio, (42 + Row * 17) * Yratio)
                    .Text = "00"
                    .Size = New Size(23 * Xratio, 18 * Yratio)
                    .Tag = Row * 16 + Col
                    ' The right grid's labels go into lblRegMap2 under the same Row * 16 + Col
                    ' address rule.
                    lblRegMap2(Row * 16 + Col) = AddLbl
                End With
                grp2.Controls.Add(AddLbl)
            Next Col
        Next Row

        '-------------------------------------
        InterfaceType = Device(SelectedDeviceIndex).Family
        Select Case (InterfaceType)
            Case "ManhattanSVID"
                For i = 0 To 255

                    Select Case (i)
                        Case Is < ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart ' System Reg
                            lblRegMap2(i).BackColor = Color.Khaki

                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd ' User
                            lblRegMap2(i).BackColor = Color.PeachPuff

                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd ' Factory
                            lblRegMap2(i).BackColor = Color.LightBlue

                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyEnd
                            lblRegMap2(i).BackColor = Color.BurlyWood

                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteEnd
                            lblRegMap2(i).BackColor = Color.LightSteelBlue
                        Case Else
                    End Select
                Next
            Case Else ' Manhattan
                For i = 0 To 255

                    Select Case (i)
                        Case Is < ManhattanRegisterList.Manhattan.MtpUserStart ' System Reg
                            lblRegMap2(i).BackColor = Color.Khaki

                        Case ManhattanRegisterList.Manhattan.MtpUserStart To ManhattanRegisterList.Manhattan.MtpUserEnd ' User
                            lblRegMap2(i).BackColor = Color.PeachPuff

                        Case ManhattanRegisterList.Manhattan.MtpMfrStart To ManhattanRegisterList.Manhattan.MtpMfrEnd ' Factory
                            lblRegMap2(i).BackColor = Color.LightBlue

                        Case ManhattanRegisterList.Manhattan.MtpReadOnlyStart To ManhattanRegisterList.Manhattan.MtpReadOnlyEnd
                            lblRegMap2(i).BackColor = Color.BurlyWood

                        Case ManhattanRegisterList.Manhattan.MtpReadWriteStart To ManhattanRegisterList.Manhattan.MtpReadWriteEnd
                            lblRegMap2(i).BackColor = Color.LightSteelBlue
                        Case Else
                    End Select
                Next
        End Select


    End Sub

    '===========================================================
    Private Sub btnReadReg1_Click(sender As System.Object, e As System.EventArgs) Handles btnReadReg1.Click
        ' Fills the left grid from Device(SelectedDeviceIndex).Buffer. When online and either
        ' i2cOK is 2 or ForceI2cPMBusOk is set, i2cReadAllRegister runs first, and its return
        ' value selects the outcome. A return of 0 shows the buffer, -1 shows a USB message, and
        ' anything else shows a supply or i2c message. Offline, the buffer is shown as it is.
        Dim rVal As Integer
        Dim i As Integer
        Dim RegType As String

        ' The status strip's Orange back colour serves as a busy marker. If it is already Orange,
        ' the handler returns without doing anything.
        If tssMessage.BackColor = Color.Orange Then Exit Sub

        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Wait..."

        If ((Device(SelectedDeviceIndex).i2cOK = 2) Or (UsbCommandModule.ForceI2cPMBusOk)) And OnlineMode = True Then
            ' The register read's status code is kept in rVal, and the branches below test it.
            rVal = UsbCommandModule.i2cReadAllRegister
            RegType = "Device Registers"
        Else
            ' On the offline path rVal is never assigned and keeps the Integer default of 0, so
            ' the stored buffer contents are still shown.
            RegType = "Buffer Registers"
        End If

        If rVal = 0 Then
            Select Case (Device(SelectedDeviceIndex).Family)
                Case "ManhattanSVID"
                    For i = 0 To 255
                        ' Each label gets the buffer entry for its address, and its region colour
                        ' is reapplied. This clears earlier Tomato marks for addresses inside a
                        ' listed range.
                        lblRegMap1(i).Text = Device(SelectedDeviceIndex).Buffer(i)
                        Select Case (i)
                            Case Is < ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart ' System Reg
                                lblRegMap1(i).BackColor = Color.Khaki

                            Case ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd ' User
                                lblRegMap1(i).BackColor = Color.PeachPuff

                            Case ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd ' Factory
                                lblRegMap1(i).BackColor = Color.LightBlue

                            Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyEnd
                                lblRegMap1(i).BackColor = Color.BurlyWood

                            Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteEnd
                                lblRegMap1(i).BackColor = Color.LightSteelBlue
                            Case Else
                        End Select
                    Next

                Case Else ' Manhattan
                    For i = 0 To 255
                        lblRegMap1(i).Text = Device(SelectedDeviceIndex).Buffer(i)
                        Select Case (i)
                            Case Is < ManhattanRegisterList.Manhattan.MtpUserStart ' System Reg
                                lblRegMap1(i).BackColor = Color.Khaki

                            Case ManhattanRegisterList.Manhattan.MtpUserStart To ManhattanRegisterList.Manhattan.MtpUserEnd ' User
                                lblRegMap1(i).BackColor = Color.PeachPuff

                            Case ManhattanRegisterList.Manhattan.MtpMfrStart To ManhattanRegisterList.Manhattan.MtpMfrEnd ' Factory
                                lblRegMap1(i).BackColor = Color.LightBlue

                            Case ManhattanRegisterList.Manhattan.MtpReadOnlyStart To ManhattanRegisterList.Manhattan.MtpReadOnlyEnd
                                lblRegMap1(i).BackColor = Color.BurlyWood

                            Case ManhattanRegisterList.Manhattan.MtpReadWriteStart To ManhattanRegisterList.Manhattan.MtpReadWriteEnd
                                lblRegMap1(i).BackColor = Color.LightSteelBlue
                            Case Else
                        End Select
                    Next
            End Select
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
            tssMessage.BackColor = Color.White
            ' The caption records where the values came from: "Device Registers" after a live
            ' read, or "Buffer Registers" otherwise.
            grp1.Text = RegType
        ElseIf rVal = -1 Then
            ' A status of -1 leaves the grid, and its caption, unchanged.
            tssMessage.Text = "Check USB cable connections"
            tssMessage.ForeColor = Color.Red
            tssMessage.BackColor = Color.White
        Else
            ' Any non-zero status other than -1 also leaves the grid unchanged.
            tssMessage.Text = "Check device 3.3V and i2c connection/address"
            tssMessage.ForeColor = Color.Red
            tssMessage.BackColor = Color.White
        End If

        ' The back colour is reset on every path, so the busy marker never stays Orange after the
        ' handler ends.
        tssMessage.BackColor = Color.White
    End Sub
    '===========================================================
    Private Sub btnReadReg2_Click(sender As System.Object, e As System.EventArgs) Handles btnReadReg2.Click
        ' Same as the left-grid read but writes lblRegMap2 and grp2. Both read handlers take
        ' values from the same Device buffer, so two reads show identical values unless the buffer
        ' changed between the clicks.
        Dim rVal As Integer
        Dim i As Integer
        Dim RegType As String

        If tssMessage.BackColor = Color.Orange Then Exit Sub

        tssMessage.BackColor = Color.Orange
        tssMessage.Text = "Wait..."

        If ((Device(SelectedDeviceIndex).i2cOK = 2) Or (UsbCommandModule.ForceI2cPMBusOk)) And OnlineMode = True Then
            ' Each click triggers its own full register read when online. The right grid therefore
            ' reflects the device state at the moment of this click.
            rVal = UsbCommandModule.i2cReadAllRegister
            RegType = "Device Registers"
        Else
            RegType = "Buffer Registers"
        End If

        If rVal = 0 Then
            Select Case (Device(SelectedDeviceIndex).Family)
                Case "ManhattanSVID"
                    For i = 0 To 255
                        lblRegMap2(i).Text = Device(SelectedDeviceIndex).Buffer(i)
                        Select Case (i)
                            Case Is < ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart ' System Reg
                                lblRegMap2(i).BackColor = Color.Khaki

                            Case ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd ' User
                                lblRegMap2(i).BackColor = Color.PeachPuff

                            Case ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd ' Factory
                                lblRegMap2(i).BackColor = Color.LightBlue

                            Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyEnd
                                lblRegMap2(i).BackColor = Color.BurlyWood

                            Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteEnd
                                lblRegMap2(i).BackColor = Color.LightSteelBlue
                            Case Else
                        End Select
                    Next

                Case Else ' Manhattan
                    For i = 0 To 255
                        lblRegMap2(i).Text = Device(SelectedDeviceIndex).Buffer(i)
                        Select Case (i)
                            Case Is < ManhattanRegisterList.Manhattan.MtpUserStart ' System Reg
                                lblRegMap2(i).BackColor = Color.Khaki

                            Case ManhattanRegisterList.Manhattan.MtpUserStart To ManhattanRegisterList.Manhattan.MtpUserEnd ' User
                                lblRegMap2(i).BackColor = Color.PeachPuff

                            Case ManhattanRegisterList.Manhattan.MtpMfrStart To ManhattanRegisterList.Manhattan.MtpMfrEnd ' Factory
                                lblRegMap2(i).BackColor = Color.LightBlue

                            Case ManhattanRegisterList.Manhattan.MtpReadOnlyStart To ManhattanRegisterList.Manhattan.MtpReadOnlyEnd
                                lblRegMap2(i).BackColor = Color.BurlyWood

                            Case ManhattanRegisterList.Manhattan.MtpReadWriteStart To ManhattanRegisterList.Manhattan.MtpReadWriteEnd
                                lblRegMap2(i).BackColor = Color.LightSteelBlue
                            Case Else
                        End Select
                    Next
            End Select
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
            tssMessage.BackColor = Color.White
            ' Only the right caption is updated, so each side can show a different source.
            grp2.Text = RegType
        ElseIf rVal = -1 Then
            tssMessage.Text = "Check USB cable connections"
            tssMessage.ForeColor = Color.Red
            tssMessage.BackColor = Color.White
        Else
            tssMessage.Text = "Check device 3.3V and i2c connection/address"
            tssMessage.ForeColor = Color.Red
            tssMessage.BackColor = Color.White
        End If

        tssMessage.BackColor = Color.White
    End Sub
    '===========================================================
    '===========================================================
    Private Sub btnLoadCRC321_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadCRC321.Click
        ' Loads a CRC32 text file into the left grid. Leading "//" lines are skipped up to the one
        ' starting "//CRC32", and the text from offset 10 of that line is taken as CrcValue. The
        ' following lines, up to the next "//" line, are packed three bytes each into project.
        ' Only the lines after that separator change labels: the first field of each gives the
        ' address and the second gives the value.
        Dim project(212) As Byte
        Dim data As String
        Dim openFile As New OpenFileDialog
        Dim objReader As System.IO.StreamReader
        Dim NxtByte, CrcValue, Dat As String
        Dim index, i, Reg As Integer

        With openFile
            .DefaultExt = "txt"
            .Filter = "CRC32 files (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False
            ' Reopens at the last CRC32 file chosen on either side, preselecting both its folder
            ' and its name.
            If recentlyLoadedRegMap <> "" Then
                .InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = recentlyLoadedRegMap.Substring(recentlyLoadedRegMap.LastIndexOf("\") + 1)
            End If
        End With

        If openFile.ShowDialog = Windows.Forms.DialogResult.OK Then

            If System.IO.File.Exists(openFile.FileName) Then
                ' The path is remembered before parsing, so even a file that later fails to parse
                ' becomes the next default.
                recentlyLoadedRegMap = openFile.FileName
                objReader = New System.IO.StreamReader(openFile.FileName)
                Try
                    data = objReader.ReadLine
                    ' A first line shorter than two characters, or an empty file, makes Substring
                    ' throw. That is reported as an invalid CRC32 file.
                    NxtByte = data.Substring(0, 2)
                    Do While (NxtByte = "//")
                        If (data.Substring(0, 7) = "//CRC32") Then Exit Do ' version 1.05
                        data = objReader.ReadLine
                        NxtByte = data.Substring(0, 2)
                    Loop
                    ' Everything from character 10 onward is kept. For a header "//CRC32 =
                    ' 1234ABCD", the first 10 characters are "//CRC32 = ", so CrcValue becomes
                    ' "1234ABCD".
                    CrcValue = data.Substring(10)

                    ' Read Manhattan register map
                    data = objReader.ReadLine
                    NxtByte = data.Substring(0, 2)
                    index = 0
                    ' This loop ends at the next line starting with "//", which is consumed and
                    ' not stored. Each line before it fills project(index * 3) through
                    ' project(index * 3 + 2).
                    Do While (NxtByte <> "//")
                        ' The two-character hex fields sit at offsets 2, 7 and 12. For example,
                        ' the line "0x3A,0x00,0xFF" yields the bytes &H3A, &H00 and &HFF.
                        For i = 0 To 2
                            project(i + index * 3) = "&H" + data.Substring(2 + i * 5, 2)
                        Next
                        data = objReader.ReadLine
                        NxtByte = data.Substring(0, 2)
                        index += 1
                    Loop

                    ' Read Unused byte
                    data = objReader.ReadLine
                    ' A blank line or end of file ends this section, because ReadLine's Nothing
                    ' compares equal to "".
                    Do While (data <> "")
                        For i = 0 To 2
                            project(i + index * 3) = "&H" + data.Substring(2 + i * 5, 2)
                        Next
                        ' Exactly two hex digits are read, so Reg is always between 0 and 255 and
                        ' falls inside the label array.
                        Reg = CInt("&H" + data.Substring(2, 2))
                        ' The second field, at offset 7, becomes the label text. For example,
                        ' "0x3A,0x5c,..." sets lblRegMap1(58).Text to "5C".
                        Dat = data.Substring(7, 2).ToUpper
                        lblRegMap1(Reg).Text = Dat
                        data = objReader.ReadLine
                    Loop
                    ' The title is set only when the whole file parsed.
                    grp1.Text = openFile.FileName.Substring(openFile.FileName.LastIndexOf("\") + 1)

                Catch Excep As Exception
                    ' Labels already updated before the failing line keep their new text.
                    MsgBox("Invalid CRC32 file")
                Finally
                    ' The reader is closed on every path. A bad file shows a message and leaves
                    ' the map partly updated.
                    objReader.Close()

                End Try

            End If

            ' The dialog is disposed whether or not the chosen file existed.
            openFile.Dispose()
            openFile = Nothing
        End If
    End Sub
    '===========================================================
    Private Sub btnLoadCRC322_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadCRC322.Click
        ' Same CRC32 parsing as the left-grid loader, but it writes lblRegMap2 and grp2. Both
        ' loaders share recentlyLoadedRegMap, so either dialog opens on the last CRC32 file picked
        ' on either side.
        Dim project(212) As Byte
        Dim data As String
        Dim openFile As New OpenFileDialog
        Dim objReader As System.IO.StreamReader
        Dim NxtByte, CrcValue, Dat As String
        Dim index, i, Reg As Integer

        With openFile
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

        If openFile.ShowDialog = Windows.Forms.DialogResult.OK Then

            If System.IO.File.Exists(openFile.FileName) Then
                recentlyLoadedRegMap = openFile.FileName
                objReader = New System.IO.StreamReader(openFile.FileName)
                Try
                    data = objReader.ReadLine
                    NxtByte = data.Substring(0, 2)
                    Do While (NxtByte = "//")
                        ' A comment line starting "//CRC32" ends the header skip. Any other "//"
                        ' line is read past.
                        If (data.Substring(0, 7) = "//CRC32") Then Exit Do ' version 1.05
                        data = objReader.ReadLine
                        NxtByte = data.Substring(0, 2)
                    Loop
                    CrcValue = data.Substring(10)

                    ' Read Manhattan register map
                    data = objReader.ReadLine
                    NxtByte = data.Substring(0, 2)
                    index = 0
                    ' Lines in this section only fill project, and the right grid's labels are not
                    ' touched here.
                    Do While (NxtByte <> "//")
                        For i = 0 To 2
                            project(i + index * 3) = "&H" + data.Substring(2 + i * 5, 2)
                        Next
                        data = objReader.ReadLine
                        NxtByte = data.Substring(0, 2)
                        index += 1
                    Loop

                    ' Read Unused byte
                    data = objReader.ReadLine
                    Do While (data <> "")
                        For i = 0 To 2
                            project(i + index * 3) = "&H" + data.Substring(2 + i * 5, 2)
                        Next
                        Reg = CInt("&H" + data.Substring(2, 2))
                        Dat = data.Substring(7, 2).ToUpper
                        ' The value is written to the address taken from the same line, and
                        ' addresses absent from the file keep their previous text.
                        lblRegMap2(Reg).Text = Dat
                        data = objReader.ReadLine
                    Loop
                    ' The caption becomes the bare file name, the text after the last backslash.
                    grp2.Text = openFile.FileName.Substring(openFile.FileName.LastIndexOf("\") + 1)

                Catch Excep As Exception
                    MsgBox("Invalid CRC32 file")
                Finally
                    objReader.Close()

                End Try

            End If

            openFile.Dispose()
            openFile = Nothing
        End If
    End Sub
    '===========================================================
End Class
