''' <summary>
''' Displays two 16-by-16 grids of register values side by side and highlights the addresses where
''' the two grids disagree. Each grid is filled from a configuration text file, a CRC32 text file or
''' the selected device's register buffer. Load builds both grids and colors each cell by the
''' register region its index falls in for the selected device family. Each loader or reader then
''' writes two-hex-digit text into lblRegMap1 or lblRegMap2 at an index from 0 to 255, and Compare
''' repaints the region colors and marks mismatching cells in Tomato. The two config loaders share
''' recentConfigDir and the two CRC32 loaders share recentlyLoadedRegMap.
''' </summary>
Public Class ManhattanComparator

    ''' <summary>
    ''' Label cells of the left grid, indexed by register address. The bound 255 gives 256 slots, 0
    ''' through 255, one per grid cell. The array is filled by AddRegMap1, so a handler that indexes
    ''' it before Load has run finds Nothing.
    ''' </summary>
    Dim lblRegMap1(255) As Label
    ''' <summary>
    ''' Label cells of the right grid, with the same layout. AddRegMap2 fills it, and the right-side
    ''' handlers and Compare read it.
    ''' </summary>
    Dim lblRegMap2(255) As Label
    ''' <summary>
    ''' Full path of the last CRC32 file accepted by either CRC32 loader. The next CRC32 dialog
    ''' opens in its directory with its file name preselected.
    ''' </summary>
    Dim recentlyLoadedRegMap As String
    ''' <summary>
    ''' Directory of the last config file chosen on either side; both config loaders open there.
    ''' </summary>
    Dim recentConfigDir As String

    ''' <summary>
    ''' Builds both grids when the form loads. Both must finish before any button handler runs,
    ''' since every handler indexes the label arrays.
    ''' </summary>
    Private Sub RegMapCompare_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        AddRegMap1()
        AddRegMap2()

    End Sub
    ''' <summary>
    ''' Loads a configuration text file into the left grid. Each line holds a hex address, a space,
    ''' and a value whose first two characters are shown in uppercase. For example, the line "1A 3f"
    ''' sets cell 26 to "3F".
    ''' </summary>
    Private Sub btnLoadConfig1_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadConfig1.Click

        Dim strline As String
        Dim Address As Integer
        Dim fReader As System.IO.StreamReader
        Dim ofdFile As New OpenFileDialog

        With ofdFile
            .DefaultExt = "txt"
            .Filter = "Configuration files (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            ' CheckFileExists is off, so the dialog accepts a typed name that does not exist. The
            ' File.Exists test below then skips parsing, but the directory is still remembered.
            .CheckFileExists = False
            If recentConfigDir <> "" Then .InitialDirectory = recentConfigDir
        End With

        ' User selects a text file, then opens it and reads each line.
        If ofdFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            If System.IO.File.Exists(ofdFile.FileName) Then
                Try
                    ' fReader stays Nothing if the constructor throws, which is why the Catch
                    ' block tests it before closing.
                    fReader = New System.IO.StreamReader(ofdFile.FileName)
                    strline = fReader.ReadLine

                    ' ReadLine returns Nothing at end of file, and in Visual Basic Nothing
                    ' compares equal to "". This single test therefore ends the loop both at the
                    ' first blank line and at end of file.
                    While strline <> ""
                        ' Prefixing "&H" lets the implicit String-to-Integer conversion read the
                        ' text before the first space as hex, so "1A" becomes 26. A line with no
                        ' space makes IndexOf return -1, and Substring then throws into the Catch.
                        Address = "&H" + strline.Substring(0, strline.IndexOf(" "))
                        ' Takes exactly two characters after the first space. An address above
                        ' 255, or a value shorter than two characters, throws and is reported as
                        ' an invalid file. Cells set by earlier lines keep their new text.
                        lblRegMap1(Address).Text = strline.Substring(strline.IndexOf(" ") + 1, 2).ToUpper
                        strline = fReader.ReadLine
                    End While
                    fReader.Close()

                    ' The group caption shows only the file name, the part after the last
                    ' backslash, and is set only when the whole file parsed.
                    grp1.Text = ofdFile.FileName.Substring(ofdFile.FileName.LastIndexOf("\") + 1)
                Catch ex As Exception
                    ' Closes the reader if it was opened, so a parse error does not leave the file
                    ' open.
                    If fReader IsNot Nothing Then fReader.Close()
                    MsgBox("Invalid config file")
                End Try
            End If

            ' Remember the last used pathname
            Dim I As Integer
            Dim J As Integer
            J = 1
            ' Finds the 1-based position of the last backslash. J starts at 1, so a name without
            ' any backslash yields an empty directory below.
            For I = 1 To ofdFile.FileName.Length
                If Mid(ofdFile.FileName, I, 1) = "\" Then J = I
            Next
            ' Keeps everything before the last backslash, without the trailing separator. For
            ' "C:\cfg\a.txt" the last backslash is at position 7, so Mid returns the first 6
            ' characters, "C:\cfg". This runs whether or not the file existed or parsed.
            recentConfigDir = Mid(ofdFile.FileName, 1, J - 1)

            ofdFile.Dispose()
            ofdFile = Nothing

        End If

    End Sub
    ''' <summary>
    ''' Mirror of the left-side config loader, writing into lblRegMap2 and the grp2 caption. It
    ''' shares recentConfigDir, so a file picked on either side sets the starting folder for both.
    ''' </summary>
    Private Sub btnLoadConfig2_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadConfig2.Click

        Dim strline As String
        Dim Address As Integer
        Dim fReader As System.IO.StreamReader
        Dim ofdFile As New OpenFileDialog

        With ofdFile
            .DefaultExt = "txt"
            .Filter = "Configuration files (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False
            If recentConfigDir <> "" Then .InitialDirectory = recentConfigDir
        End With

        ' User selects a text file, then opens it and reads each line.
        If ofdFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            If System.IO.File.Exists(ofdFile.FileName) Then
                Try
                    fReader = New System.IO.StreamReader(ofdFile.FileName)
                    strline = fReader.ReadLine

                    While strline <> ""
                        Address = "&H" + strline.Substring(0, strline.IndexOf(" "))
                        ' Uses the same two-character parse as the left loader. An out-of-range
                        ' address stops the rest of the file and shows the invalid-file message.
                        lblRegMap2(Address).Text = strline.Substring(strline.IndexOf(" ") + 1, 2).ToUpper
                        strline = fReader.ReadLine
                    End While
                    fReader.Close()

                    grp2.Text = ofdFile.FileName.Substring(ofdFile.FileName.LastIndexOf("\") + 1)
                Catch ex As Exception
                    If fReader IsNot Nothing Then fReader.Close()
                    MsgBox("Invalid config file")
                End Try
            End If

            ' Remember the last used pathname
            Dim I As Integer
            Dim J As Integer
            J = 1
            For I = 1 To ofdFile.FileName.Length
                If Mid(ofdFile.FileName, I, 1) = "\" Then J = I
            Next
            ' Uses the same last-backslash trim as the left loader, so both sides remember one
            ' shared folder.
            recentConfigDir = Mid(ofdFile.FileName, 1, J - 1)

            ofdFile.Dispose()
            ofdFile = Nothing

        End If

    End Sub
    ''' <summary>
    ''' Repaints both grids with the region colors of the selected device family, then marks each
    ''' address whose two cell texts differ in Tomato. Only the label texts are compared, so the
    ''' result depends on what the loaders or readers last wrote.
    ''' </summary>
    Private Sub btnCompare_Click(sender As System.Object, e As System.EventArgs) Handles btnCompare.Click

        Dim intIndex As Integer
        ' Chooses which register list supplies the region bounds. "ManhattanSVID" uses
        ' ManhattanSVIDRegisterList, and any other family name falls through to the
        ' ManhattanRegisterList bounds.
        Select Case Device(SelectedDeviceIndex).Family
            Case "ManhattanSVID"
                For intIndex = 0 To 255
                    ' Select Case takes the first matching case, so where ranges overlap the
                    ' earlier color wins. An index in none of the ranges keeps the color it
                    ' already had, including a Tomato from an earlier compare.
                    Select Case intIndex
                        Case Is < ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart
                            lblRegMap1(intIndex).BackColor = Color.Khaki
                            lblRegMap2(intIndex).BackColor = Color.Khaki
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd
                            lblRegMap1(intIndex).BackColor = Color.PeachPuff
                            lblRegMap2(intIndex).BackColor = Color.PeachPuff
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd
                            lblRegMap1(intIndex).BackColor = Color.LightBlue
                            lblRegMap2(intIndex).BackColor = Color.LightBlue
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyEnd
                            lblRegMap1(intIndex).BackColor = Color.BurlyWood
                            lblRegMap2(intIndex).BackColor = Color.BurlyWood
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteEnd
                            lblRegMap1(intIndex).BackColor = Color.LightSteelBlue
                            lblRegMap2(intIndex).BackColor = Color.LightSteelBlue
                    End Select

                    ' Runs after the region color, so a mismatch overrides it. Equal texts leave
                    ' the region color just set.
                    If lblRegMap1(intIndex).Text <> lblRegMap2(intIndex).Text Then
                        lblRegMap1(intIndex).BackColor = Color.Tomato
                        lblRegMap2(intIndex).BackColor = Color.Tomato
                    End If
                Next

            ' Repeats the same two steps using the ManhattanRegisterList bounds, for every family
            ' other than "ManhattanSVID".
            Case Else
                For intIndex = 0 To 255
                    Select Case intIndex
                        Case Is < ManhattanRegisterList.Manhattan.MtpUserStart
                            lblRegMap1(intIndex).BackColor = Color.Khaki
                            lblRegMap2(intIndex).BackColor = Color.Khaki
                        Case ManhattanRegisterList.Manhattan.MtpUserStart To ManhattanRegisterList.Manhattan.MtpUserEnd
                            lblRegMap1(intIndex).BackColor = Color.PeachPuff
                            lblRegMap2(intIndex).BackColor = Color.PeachPuff
                        Case ManhattanRegisterList.Manhattan.MtpMfrStart To ManhattanRegisterList.Manhattan.MtpMfrEnd
                            lblRegMap1(intIndex).BackColor = Color.LightBlue
                            lblRegMap2(intIndex).BackColor = Color.LightBlue
                        Case ManhattanRegisterList.Manhattan.MtpReadOnlyStart To ManhattanRegisterList.Manhattan.MtpReadOnlyEnd
                            lblRegMap1(intIndex).BackColor = Color.BurlyWood
                            lblRegMap2(intIndex).BackColor = Color.BurlyWood
                        Case ManhattanRegisterList.Manhattan.MtpReadWriteStart To ManhattanRegisterList.Manhattan.MtpReadWriteEnd
                            lblRegMap1(intIndex).BackColor = Color.LightSteelBlue
                            lblRegMap2(intIndex).BackColor = Color.LightSteelBlue
                    End Select

                    If lblRegMap1(intIndex).Text <> lblRegMap2(intIndex).Text Then
                        lblRegMap1(intIndex).BackColor = Color.Tomato
                        lblRegMap2(intIndex).BackColor = Color.Tomato
                    End If
                Next
        End Select

    End Sub

    ''' <summary>
    ''' Builds the left grid inside grp1: a row of column headers 0 to F, a column of row headers 0x
    ''' to Fx, and 256 value cells, then paints their region colors. Coordinates are laid out for a
    ''' 408-by-373 group box and scaled to its actual size.
    ''' </summary>
    Private Sub AddRegMap1()
        Dim lblReg As Label
        Dim lblHexColumn As Label
        Dim lblHexRow As Label
        Dim intColumn As Integer
        Dim intRow As Integer
        Dim sizX As Single
        Dim sizY As Single

        ' Scale factors from the design size. A grp1 that is 816 pixels wide gives sizX = 2, so
        ' column 3 is placed at x = (37 + 66) * 2 = 206. A zero-sized group box would collapse
        ' every label to the origin.
        sizX = grp1.Size.Width / 408
        sizY = grp1.Size.Height / 373

        ' Each pass builds both header labels for index intColumn: the column header across the
        ' top and the row header down the left side.
        For intColumn = 0 To 15
            lblHexColumn = New Label
            lblHexColumn.AutoSize = False
            lblHexColumn.Anchor = AnchorStyles.None
            lblHexColumn.BorderStyle = BorderStyle.FixedSingle
            lblHexColumn.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, 0)
            lblHexColumn.ForeColor = Color.Black
            ' Columns step 22 pixels but each label is 23 wide, so neighbouring borders overlap by
            ' one pixel and draw as a single line. Rows step 17 against a height of 18 for the
            ' same reason. The Single products are narrowed to Integer when the Point is built.
            lblHexColumn.Location = New Point((37 + 22 * intColumn) * sizX, 23 * sizY)
            lblHexColumn.Size = New Size(23 * sizX, 18 * sizY)
            lblHexColumn.Text = Hex(intColumn)
            lblHexColumn.TextAlign = ContentAlignment.BottomCenter
            Me.grp1.Controls.Add(lblHexColumn)

            lblHexRow = New Label
            lblHexRow.AutoSize = False
            lblHexRow.Anchor = AnchorStyles.None
            lblHexRow.BorderStyle = BorderStyle.FixedSingle
            lblHexRow.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, 0)
            lblHexRow.ForeColor = Color.Black
            ' Row headers sit left of the cells at x = 11 and start at y = 42, the same top as the
            ' first row of value cells.
            lblHexRow.Location = New Point(11 * sizX, (42 + 17 * intColumn) * sizY)
            lblHexRow.Size = New Size(25 * sizX, 18 * sizY)
            lblHexRow.Text = Hex(intColumn) & "x"
            lblHexRow.TextAlign = ContentAlignment.MiddleRight
            Me.grp1.Controls.Add(lblHexRow)
        Next

        ' Fills row by row. The cell at row intRow and column intColumn holds register intRow * 16
        ' + intColumn, so row 2, column 5 is register 37 (hex 25), matching the "2x" row header
        ' and the "5" column header.
        For intRow = 0 To 15
            For intColumn = 0 To 15
                lblReg = New Label
                lblReg.AutoSize = True
                lblReg.BorderStyle = BorderStyle.FixedSingle
                ' A fixed-width font keeps the two hex digits of each cell the same width.
                lblReg.Font = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
                lblReg.ForeColor = Color.Black
                lblReg.Location = New Point((37 + intColumn * 22) * sizX, (42 + intRow * 17) * sizY)
                ' Each cell starts as "00" until a loader or reader writes it, so addresses
                ' untouched on both sides compare as equal.
                lblReg.Text = "00"
                lblReg.Size = New Size(23 * sizX, 18 * sizY)
                ' The Tag carries the same register index as the array slot.
                lblReg.Tag = intRow * 16 + intColumn

                ' The array slot is the lookup every other handler uses; adding the label to the
                ' Controls collection only makes it visible.
                lblRegMap1(intRow * 16 + intColumn) = lblReg
                Me.grp1.Controls.Add(lblReg)
            Next
        Next

        ' Paints the initial region colors, using the same family switch and bounds as Compare but
        ' without the mismatch step.
        Select Case Device(SelectedDeviceIndex).Family
            Case "ManhattanSVID"
                For intColumn = 0 To 255
                    ' intColumn is reused here as a register index from 0 to 255.
                    Select Case intColumn
                        Case Is < ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart
                            lblRegMap1(intColumn).BackColor = Color.Khaki
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd
                            lblRegMap1(intColumn).BackColor = Color.PeachPuff
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd
                            lblRegMap1(intColumn).BackColor = Color.LightBlue
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyEnd
                            lblRegMap1(intColumn).BackColor = Color.BurlyWood
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteEnd
                            lblRegMap1(intColumn).BackColor = Color.LightSteelBlue
                    End Select
                Next
            Case Else
                For intColumn = 0 To 255
                    Select Case intColumn
                        Case Is < ManhattanRegisterList.Manhattan.MtpUserStart
                            lblRegMap1(intColumn).BackColor = Color.Khaki
                        Case ManhattanRegisterList.Manhattan.MtpUserStart To ManhattanRegisterList.Manhattan.MtpUserEnd
                            lblRegMap1(intColumn).BackColor = Color.PeachPuff
                        Case ManhattanRegisterList.Manhattan.MtpMfrStart To ManhattanRegisterList.Manhattan.MtpMfrEnd
                            lblRegMap1(intColumn).BackColor = Color.LightBlue
                        Case ManhattanRegisterList.Manhattan.MtpReadOnlyStart To ManhattanRegisterList.Manhattan.MtpReadOnlyEnd
                            lblRegMap1(intColumn).BackColor = Color.BurlyWood
                        Case ManhattanRegisterList.Manhattan.MtpReadWriteStart To ManhattanRegisterList.Manhattan.MtpReadWriteEnd
                            lblRegMap1(intColumn).BackColor = Color.LightSteelBlue
                    End Select
                Next
        End Select

    End Sub
    ''' <summary>
    ''' Builds the right grid inside grp2 with the same layout, scaling and coloring as AddRegMap1,
    ''' storing the cells in lblRegMap2.
    ''' </summary>
    Private Sub AddRegMap2()
        Dim lblReg As Label
        Dim lblHexColumn As Label
        Dim lblHexRow As Label
        Dim intColumn As Integer
        Dim intRow As Integer
        Dim sizX As Single
        Dim sizY As Single

        ' Scales from grp2's own size, so the two grids match cell for cell only if both group
        ' boxes have the same size.
        sizX = grp2.Size.Width / 408
        sizY = grp2.Size.Height / 373

        For intColumn = 0 To 15
            lblHexColumn = New Label
            lblHexColumn.AutoSize = False
            lblHexColumn.Anchor = AnchorStyles.None
            lblHexColumn.BorderStyle = BorderStyle.FixedSingle
            lblHexColumn.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, 0)
            lblHexColumn.ForeColor = Color.Black
            lblHexColumn.Location = New Point((37 + 22 * intColumn) * sizX, 23 * sizY)
            lblHexColumn.Size = New Size(23 * sizX, 18 * sizY)
            lblHexColumn.Text = Hex(intColumn)
            lblHexColumn.TextAlign = ContentAlignment.BottomCenter
            Me.grp2.Controls.Add(lblHexColumn)

            lblHexRow = New Label
            lblHexRow.AutoSize = False
            lblHexRow.Anchor = AnchorStyles.None
            lblHexRow.BorderStyle = BorderStyle.FixedSingle
            lblHexRow.Font = New Font("Arial", 9, FontStyle.Bold, GraphicsUnit.Point, 0)
            lblHexRow.ForeColor = Color.Black
            lblHexRow.Location = New Point(11 * sizX, (42 + 17 * intColumn) * sizY)
            lblHexRow.Size = New Size(25 * sizX, 18 * sizY)
            lblHexRow.Text = Hex(intColumn) & "x"
            lblHexRow.TextAlign = ContentAlignment.MiddleRight
            Me.grp2.Controls.Add(lblHexRow)
        Next

        For intRow = 0 To 15
            For intColumn = 0 To 15
                lblReg = New Label
                lblReg.AutoSize = True
                lblReg.BorderStyle = BorderStyle.FixedSingle
                lblReg.Font = New Font("Courier New", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
                lblReg.ForeColor = Color.Black
                lblReg.Location = New Point((37 + intColumn * 22) * sizX, (42 + intRow * 17) * sizY)
                lblReg.Text = "00"
                lblReg.Size = New Size(23 * sizX, 18 * sizY)
                lblReg.Tag = intRow * 16 + intColumn

                lblRegMap2(intRow * 16 + intColumn) = lblReg
                Me.grp2.Controls.Add(lblReg)
            Next
        Next

        ' Applies the same initial region coloring as the left grid.
        Select Case Device(SelectedDeviceIndex).Family
            Case "ManhattanSVID"
                For intColumn = 0 To 255
                    Select Case intColumn
                        Case Is < ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart
                            lblRegMap2(intColumn).BackColor = Color.Khaki
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd
                            lblRegMap2(intColumn).BackColor = Color.PeachPuff
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd
                            lblRegMap2(intColumn).BackColor = Color.LightBlue
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyEnd
                            lblRegMap2(intColumn).BackColor = Color.BurlyWood
                        Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteEnd
                            lblRegMap2(intColumn).BackColor = Color.LightSteelBlue
                    End Select
                Next
            Case Else
                For intColumn = 0 To 255
                    Select Case intColumn
                        Case Is < ManhattanRegisterList.Manhattan.MtpUserStart
                            lblRegMap2(intColumn).BackColor = Color.Khaki
                        Case ManhattanRegisterList.Manhattan.MtpUserStart To ManhattanRegisterList.Manhattan.MtpUserEnd
                            lblRegMap2(intColumn).BackColor = Color.PeachPuff
                        Case ManhattanRegisterList.Manhattan.MtpMfrStart To ManhattanRegisterList.Manhattan.MtpMfrEnd
                            lblRegMap2(intColumn).BackColor = Color.LightBlue
                        Case ManhattanRegisterList.Manhattan.MtpReadOnlyStart To ManhattanRegisterList.Manhattan.MtpReadOnlyEnd
                            lblRegMap2(intColumn).BackColor = Color.BurlyWood
                        Case ManhattanRegisterList.Manhattan.MtpReadWriteStart To ManhattanRegisterList.Manhattan.MtpReadWriteEnd
                            lblRegMap2(intColumn).BackColor = Color.LightSteelBlue
                    End Select
                Next
        End Select

    End Sub
    ''' <summary>
    ''' Fills the left grid from the selected device's register buffer. When the device link is
    ''' usable and the program is online, i2cReadAllRegister is called first. Otherwise the existing
    ''' buffer is shown as it is.
    ''' </summary>
    Private Sub btnReadReg1_Click(sender As System.Object, e As System.EventArgs) Handles btnReadReg1.Click


        Dim intRegister As Integer
        Dim strMessage As String
        Dim retVal As Integer

        ' An orange status strip marks a read in progress, and a click while it is orange does
        ' nothing. Each outcome below sets the strip back to white, so the next click proceeds.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."
            ' Or and And do not short-circuit, so all three operands are evaluated. The read is
            ' attempted when i2cOK is 2 or ForceI2cPMBusOk is set, and OnlineMode is also set.
            If (Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk) And OnlineMode Then
                retVal = i2cReadAllRegister()
                strMessage = "Device Registers"
            Else
                ' Do not clear buffer
                strMessage = "Buffer Registers"
            End If

            ' retVal is not assigned on the offline path, so it keeps its default 0 and the buffer
            ' is still displayed. After a read, 0 is success, -1 selects the USB message, and any
            ' other value selects the supply and address message.
            If retVal = 0 Then

                Select Case Device(SelectedDeviceIndex).Family
                    Case "ManhattanSVID"
                        ' Each of the 256 cells gets the buffer value at the same index converted
                        ' to text, then its region color. For indices inside a region, this also
                        ' replaces any Tomato left by an earlier compare.
                        For intRegister = 0 To 255

                            ' Populate Buffer
                            lblRegMap1(intRegister).Text = Device(SelectedDeviceIndex).Buffer(intRegister)

                            Select Case intRegister
                                Case Is < ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart
                                    lblRegMap1(intRegister).BackColor = Color.Khaki
                                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd
                                    lblRegMap1(intRegister).BackColor = Color.PeachPuff
                                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd
                                    lblRegMap1(intRegister).BackColor = Color.LightBlue
                                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyEnd
                                    lblRegMap1(intRegister).BackColor = Color.BurlyWood
                                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteEnd
                                    lblRegMap1(intRegister).BackColor = Color.LightSteelBlue
                            End Select

                        Next

                    Case Else
                        For intRegister = 0 To 255

                            ' Populate Buffer
                            lblRegMap1(intRegister).Text = Device(SelectedDeviceIndex).Buffer(intRegister)

                            Select Case intRegister
                                Case Is < ManhattanRegisterList.Manhattan.MtpUserStart
                                    lblRegMap1(intRegister).BackColor = Color.Khaki
                                Case ManhattanRegisterList.Manhattan.MtpUserStart To ManhattanRegisterList.Manhattan.MtpUserEnd
                                    lblRegMap1(intRegister).BackColor = Color.PeachPuff
                                Case ManhattanRegisterList.Manhattan.MtpMfrStart To ManhattanRegisterList.Manhattan.MtpMfrEnd
                                    lblRegMap1(intRegister).BackColor = Color.LightBlue
                                Case ManhattanRegisterList.Manhattan.MtpReadOnlyStart To ManhattanRegisterList.Manhattan.MtpReadOnlyEnd
                                    lblRegMap1(intRegister).BackColor = Color.BurlyWood
                                Case ManhattanRegisterList.Manhattan.MtpReadWriteStart To ManhattanRegisterList.Manhattan.MtpReadWriteEnd
                                    lblRegMap1(intRegister).BackColor = Color.LightSteelBlue
                            End Select

                        Next
                End Select

                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
                tssMessage.BackColor = Color.White
                ' The caption records where the values came from: "Device Registers" after a fresh
                ' read, "Buffer Registers" otherwise.
                grp1.Text = strMessage
            ElseIf retVal = -1 Then
                ' On a failed read, the grid and its caption are left unchanged.
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
                tssMessage.BackColor = Color.White
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
                tssMessage.BackColor = Color.White
            End If
            ' Leaves the status strip white on every path, which releases the busy check above.
            tssMessage.BackColor = Color.White
        End If

    End Sub
    ''' <summary>
    ''' Does the same as the left read handler, but for the right grid. Both read buttons show the
    ''' same device buffer, so each side holds the buffer as it stood when its own button was
    ''' pressed.
    ''' </summary>
    Private Sub btnReadReg2_Click(sender As System.Object, e As System.EventArgs) Handles btnReadReg2.Click


        Dim intAddress As Integer
        Dim strMessage As String
        Dim retVal As Integer

        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            tssMessage.Text = "Wait..."
            ' Uses the same online test and read call as the left side. The caption and
            ' return-code messages follow the same rules.
            If (Device(SelectedDeviceIndex).i2cOK = 2 Or ForceI2cPMBusOk) And OnlineMode Then
                retVal = i2cReadAllRegister()
                strMessage = "Device Registers"
            Else
                ' Do not clear buffer
                strMessage = "Buffer Registers"
            End If


            If retVal = 0 Then
                Select Case Device(SelectedDeviceIndex).Family
                    Case "ManhattanSVID"
                        For intAddress = 0 To 255

                            ' Sets register values and region colors for the right grid, as on the
                            ' left side.
                            lblRegMap2(intAddress).Text = Device(SelectedDeviceIndex).Buffer(intAddress)

                            Select Case intAddress
                                Case Is < ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart
                                    lblRegMap2(intAddress).BackColor = Color.Khaki
                                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpUserStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpUserEnd
                                    lblRegMap2(intAddress).BackColor = Color.PeachPuff
                                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpMfrEnd
                                    lblRegMap2(intAddress).BackColor = Color.LightBlue
                                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadOnlyEnd
                                    lblRegMap2(intAddress).BackColor = Color.BurlyWood
                                Case ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteStart To ManhattanSVIDRegisterList.ManhattanSVID.MtpReadWriteEnd
                                    lblRegMap2(intAddress).BackColor = Color.LightSteelBlue
                            End Select

                        Next
                    Case Else
                        For intAddress = 0 To 255

                            lblRegMap2(intAddress).Text = Device(SelectedDeviceIndex).Buffer(intAddress)

                            Select Case intAddress
                                Case Is < ManhattanRegisterList.Manhattan.MtpUserStart
                                    lblRegMap2(intAddress).BackColor = Color.Khaki
                                Case ManhattanRegisterList.Manhattan.MtpUserStart To ManhattanRegisterList.Manhattan.MtpUserEnd
                                    lblRegMap2(intAddress).BackColor = Color.PeachPuff
                                Case ManhattanRegisterList.Manhattan.MtpMfrStart To ManhattanRegisterList.Manhattan.MtpMfrEnd
                                    lblRegMap2(intAddress).BackColor = Color.LightBlue
                                Case ManhattanRegisterList.Manhattan.MtpReadOnlyStart To ManhattanRegisterList.Manhattan.MtpReadOnlyEnd
                                    lblRegMap2(intAddress).BackColor = Color.BurlyWood
                                Case ManhattanRegisterList.Manhattan.MtpReadWriteStart To ManhattanRegisterList.Manhattan.MtpReadWriteEnd
                                    lblRegMap2(intAddress).BackColor = Color.LightSteelBlue
                            End Select

                        Next
                End Select

                tssMessage.Text = "Ready"
                tssMessage.ForeColor = Color.Black
                tssMessage.BackColor = Color.White
                ' The caption is set only when the read succeeded or the buffer was shown offline.
                grp2.Text = strMessage

            ElseIf retVal = -1 Then
                tssMessage.Text = "Check USB cable connections"
                tssMessage.ForeColor = Color.Red
                tssMessage.BackColor = Color.White
            Else
                tssMessage.Text = "Check device 3.3V and i2c connection/address"
                tssMessage.ForeColor = Color.Red
                tssMessage.BackColor = Color.White
            End If

            tssMessage.BackColor = Color.White
        End If


    End Sub

    ''' <summary>
    ''' Loads a CRC32 text file into the left grid in three parts. First come header lines starting
    ''' with "//" up to the one starting "//CRC32", then a block of lines ending at the next "//"
    ''' line, then a block ending at a blank line or end of file. Only lines of the last block
    ''' change the grid.
    ''' </summary>
    Private Sub btnLoadCRC321_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadCRC321.Click

        Dim Address As Integer
        Dim strLine As String
        Dim strAddress As String
        Dim strMessage As String
        Dim fStreamInput As System.IO.StreamReader
        Dim strCrc32 As String
        ' Collects bytes from both data blocks at indices 0 to 212, which is 213 bytes or 71 lines
        ' of three values. A 72nd data line overflows it, and the whole load ends as an invalid
        ' file.
        Dim bytEEP(212) As Byte
        Dim ofdFile As New OpenFileDialog
        Dim i As Integer, j As Integer
        With ofdFile
            .DefaultExt = "txt"
            .Filter = "CRC32 files (*.txt)|*.txt|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Open File"
            .CheckFileExists = False
            ' Reopens the dialog in the folder of the last CRC32 file with its name preselected.
            ' GetDirectoryName strips the file name from the stored path.
            If recentlyLoadedRegMap <> "" Then
                .InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedRegMap)
                .FileName = recentlyLoadedRegMap.Substring(recentlyLoadedRegMap.LastIndexOf("\") + 1)
            End If
        End With

        ' User selects a text file, then opens it and reads each line.
        If ofdFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            If System.IO.File.Exists(ofdFile.FileName) Then

                ' Stored before parsing, so the next dialog returns here even if this file is then
                ' rejected.
                recentlyLoadedRegMap = ofdFile.FileName

                fStreamInput = New System.IO.StreamReader(ofdFile.FileName)
                ' Any parse error ends the load with a message. Labels set before the error keep
                ' their new text, and Finally closes the reader either way.
                Try

                    ' Get the register CRC32
                    strLine = fStreamInput.ReadLine()
                    ' A first line shorter than two characters, or an empty file where ReadLine
                    ' returns Nothing, makes Substring throw and ends in the invalid-file message.
                    strAddress = strLine.Substring(0, 2)

                    ' Get the register CRC32
                    While strAddress = "//"
                        ' Each "//" line must be at least seven characters long for this test, or
                        ' Substring throws. If the very first line does not begin with "//", the
                        ' loop is skipped and that line is taken as the CRC32 line.
                        If strLine.Substring(0, 7) = "//CRC32" Then
                            Exit While
                        Else
                            strLine = fStreamInput.ReadLine()
                            strAddress = strLine.Substring(0, 2)
                        End If
                    End While
                    ' After the seven-character "//CRC32" marker, three more characters are
                    ' skipped, and the rest of the line is kept as the CRC32 text.
                    strCrc32 = strLine.Substring(10)

                    ' Get the MTP User register data
                    strLine = fStreamInput.ReadLine()
                    strAddress = strLine.Substring(0, 2)
                    ' i counts data lines and carries over into the next block, so the collector
                    ' fills without gaps. The first line of the last block writes at index 3 times
                    ' the number of lines in this block.
                    i = 0
                    While strAddress <> "//"
                        ' Each line holds three fields five characters apart, with the two hex
                        ' digits of field j starting at offset 2 + 5j, that is at 2, 7 and 12.
                        ' Line i stores them at indices i*3 to i*3+2. A non-hex pair makes CByte
                        ' throw.
                        For j = 0 To 2
                            bytEEP(j + i * 3) = CByte("&H" & strLine.Substring(2 + j * 5, 2))
                        Next
                        strLine = fStreamInput.ReadLine()
                        strAddress = strLine.Substring(0, 2)
                        i += 1
                    End While

                    ' Get the MTP Mfr and Read-Only data
                    strLine = fStreamInput.ReadLine()
                    ' The "//" line that ended the previous block is consumed by the read above.
                    ' This block ends at a blank line or at end of file, since Nothing compares
                    ' equal to "".
                    While strLine <> ""
                        For j = 0 To 2
                            bytEEP(j + i * 3) = CByte("&H" & strLine.Substring(2 + j * 5, 2))
                        Next

                        ' Get the EEP address and data
                        Address = CInt("&H" & strLine.Substring(2, 2))
                        ' In this block the first field is the register address and the second its
                        ' value. A line whose characters 2–3 are "1A" and 7–8 are "3f" sets cell
                        ' 26 to "3F".
                        strMessage = strLine.Substring(7, 2).ToUpper

                        ' Two hex digits give an address from 0 to 255, always inside the array.
                        ' Cells not named in the file keep their previous text.
                        lblRegMap1(Address).Text = strMessage

                        ' Read next line
                        strLine = fStreamInput.ReadLine()
                    End While
                    ' The caption changes only when the whole file parsed. A rejected file leaves
                    ' the old caption even though some cells may already hold new text.
                    grp1.Text = ofdFile.FileName.Substring(ofdFile.FileName.LastIndexOf("\") + 1)

                Catch ex As Exception
                    MsgBox("Invalid CRC32 file")
                Finally
                    ' Closes the reader after success or failure alike.
                    fStreamInput.Close()
                End Try
            End If

            ofdFile.Dispose()
            ofdFile = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Loads a CRC32 file into the right grid, writing lblRegMap2 and the grp2 caption. It shares
    ''' recentlyLoadedRegMap with the left loader, so both dialogs start at the last CRC32 file
    ''' picked on either side.
    ''' </summary>
    Private Sub btnLoadCRC322_Click(sender As System.Object, e As System.EventArgs) Handles btnLoadCRC322.Click

        Dim Address As Integer
        Dim strLine As String
        Dim strAddress As String
        Dim strMessage As String
        Dim fStreamInput As System.IO.StreamReader
        Dim strCrc32 As String
        Dim bytEEP(212) As Byte
        Dim ofdFile As New OpenFileDialog
        Dim i As Integer, j As Integer
        With ofdFile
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

        ' User selects a text file, then opens it and reads each line.
        If ofdFile.ShowDialog = Windows.Forms.DialogResult.OK Then
            If System.IO.File.Exists(ofdFile.FileName) Then

                ' Stored before parsing, like the left loader, so a rejected file is still offered
                ' next time.
                recentlyLoadedRegMap = ofdFile.FileName

                fStreamInput = New System.IO.StreamReader(ofdFile.FileName)
                Try

                    ' Get the register CRC32
                    strLine = fStreamInput.ReadLine()
                    strAddress = strLine.Substring(0, 2)

                    ' Get the register CRC32
                    While strAddress = "//"
                        If strLine.Substring(0, 7) = "//CRC32" Then
                            Exit While
                        Else
                            strLine = fStreamInput.ReadLine()
                            strAddress = strLine.Substring(0, 2)
                        End If
                    End While
                    ' Keeps the CRC32 text from the eleventh character on, as in the left loader.
                    strCrc32 = strLine.Substring(10)

                    ' Get the MTP User register data
                    strLine = fStreamInput.ReadLine()
                    strAddress = strLine.Substring(0, 2)
                    i = 0
                    ' Reads three bytes per line into the collector, up to the next line starting
                    ' with "//". These lines do not change the grid.
                    While strAddress <> "//"
                        For j = 0 To 2
                            bytEEP(j + i * 3) = CByte("&H" & strLine.Substring(2 + j * 5, 2))
                        Next
                        strLine = fStreamInput.ReadLine()
                        strAddress = strLine.Substring(0, 2)
                        i += 1
                    End While

                    ' Get the MTP Mfr and Read-Only data
                    strLine = fStreamInput.ReadLine()
                    ' The last block runs until a blank line or end of file, and each line also
                    ' advances the collector index.
                    While strLine <> ""
                        For j = 0 To 2
                            bytEEP(j + i * 3) = CByte("&H" & strLine.Substring(2 + j * 5, 2))
                        Next

                        ' Get the EEP address and data
                        Address = CInt("&H" & strLine.Substring(2, 2))
                        strMessage = strLine.Substring(7, 2).ToUpper

                        ' Writes the value to the right grid using the same address and value
                        ' fields as the left loader.
                        lblRegMap2(Address).Text = strMessage

                        ' Read next line
                        strLine = fStreamInput.ReadLine()
                    End While
                    ' Set only after the whole file parsed, so a rejected file keeps the previous
                    ' caption.
                    grp2.Text = ofdFile.FileName.Substring(ofdFile.FileName.LastIndexOf("\") + 1)

                Catch ex As Exception
                    MsgBox("Invalid CRC32 file")
                Finally
                    fStreamInput.Close()
                End Try
            End If

            ofdFile.Dispose()
            ofdFile = Nothing
        End If
    End Sub
End Class
