' Compares two PMBus configurations for the selected device, loop by loop, in a tab of list views
' with one tab per loop. Each side comes either from an Excel workbook (one worksheet per loop) or
' from the device's read buffers. Both sources feed deviceCompareSets, where every row keeps
' config 1 in slot 0 and config 2 in slot 1. PerformComparison marks the rows that differ, and
' GenerateCompareListView draws them. Config 1 must be loaded first, because it builds the row
' list, while config 2 only overwrites slot 1 of rows that already exist, matched by position.
Imports Microsoft.Office.Interop

Public Class PMBusConfigComparison
    ''' <summary>
    ''' One list view per loop, added in loop order, so index n matches tab page n and
    ''' deviceCompareSets(n).
    ''' </summary>
    Private WithEvents compareSummary As New List(Of FlickerFreeListView)
    Private WithEvents comparisonTab As New TabControl
    Private config1Name As String
    Private config2Name As String
    ''' <summary>
    ''' One-based Excel column numbers: code in column 1, name in 2, data in 3, meaning in 4. Row 1
    ''' is a header, so data rows start at row 2.
    ''' </summary>
    Private codeIndex As Integer = 1
    Private nameIndex As Integer = 2
    Private dataIndex As Integer = 3
    Private meaningIndex As Integer = 4
    ''' <summary>
    ''' The outer list is per loop and the inner list is per row. A row's position is the only key
    ''' that pairs config 1 with config 2, so both sources must list commands in the same order.
    ''' </summary>
    Private deviceCompareSets As New List(Of List(Of PMBusComapreSet))

    ''' <summary>
    ''' Keeps the resize and radio handlers from running before the list views and width ratios
    ''' exist.
    ''' </summary>
    Dim formLoaded As Boolean = False
    Private Config1Loaded As Boolean = False
    Private Config2Loaded As Boolean = False

    ''' <summary>
    ''' Slot numbers into each row's DataList and MeaningList; both lists are created with exactly
    ''' two entries.
    ''' </summary>
    Private config1Index As Integer = 0
    Private config2Index As Integer = 1

    ''' <summary>
    ''' One width ratio per column, six in all, shared by every loop's list view. Load writes it
    ''' once per loop, and the last loop's values are the ones kept.
    ''' </summary>
    Private columnWidthCoefficient(5) As Single
    Private smbAlertMask As Byte() = {&H7A, &H7B, &H7C, &H7D, &H7E, &H80}
    ''' <summary>
    ''' Number of status sub-rows shown under SMBALERT_MASK. SetSMBAlertMaskNumber sets it, and it
    ''' stays 0 for families it does not list, which gives no sub-rows.
    ''' </summary>
    Private NoSMBAlertMask As Integer = 0
    ''' <summary>
    ''' SetPMBusList rewrites this count and the command table below for each loop before they are
    ''' read.
    ''' </summary>
    Private NoPMBusCommand As Integer
    Private pmbusCommandSet As GlobalVariables.stPMBusCommand()


    ''' <summary>
    ''' Records each column's width as a fraction of its list view's width, so the resize handlers
    ''' can scale columns proportionally.
    ''' </summary>
    Private Sub PMBusConfigComparison_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        GenerateComparisonTab()
        lblDeviceInfo.Text = "Device: " & Device(SelectedDeviceIndex).DeviceText
        For loopIndex As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
            For columnIndex As Integer = 0 To compareSummary(loopIndex).Columns.Count - 1
                ' For example, the Command column at 200 against a 1000-wide list view gives 0.2;
                ' if the view later grows to 1200, that column becomes 240.
                columnWidthCoefficient(columnIndex) = compareSummary(loopIndex).Columns(columnIndex).Width / compareSummary(loopIndex).Size.Width
            Next
        Next
        formLoaded = True
    End Sub

    ''' <summary>
    ''' Tab pages must all exist before the list views, because each list view is added to the page
    ''' at its own loop index.
    ''' </summary>
    Private Sub GenerateComparisonTab()
        comparisonTab.Location = New Point(14, 116)
        comparisonTab.Size = New Size(1008, 478)
        comparisonTab.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right
        Me.Controls.Add(comparisonTab)

        For loopIndex As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
            comparisonTab.TabPages.Add(Device(SelectedDeviceIndex).LoopNumber(loopIndex).LoopText)
        Next

        For loopIndex As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
            Dim newListView As New FlickerFreeListView
            newListView.Size = New Size(1000, 450)
            newListView.Columns.Add("Code", 50, HorizontalAlignment.Center)
            newListView.Columns.Add("Command", 200, HorizontalAlignment.Center)
            ' These header texts are placeholders; they are replaced with the display names once a
            ' configuration loads.
            newListView.Columns.Add("Data (" & config1Name & ")", 175, HorizontalAlignment.Center)
            newListView.Columns.Add("Meaning (" & config1Name & ")", 190, HorizontalAlignment.Center)
            newListView.Columns.Add("Data (" & config2Name & ")", 175, HorizontalAlignment.Center)
            newListView.Columns.Add("Meaning (" & config2Name & ")", 190, HorizontalAlignment.Center)
            newListView.Location = New Point(0, 0)
            newListView.Name = "lvwSummary" & loopIndex
            newListView.View = View.Details
            newListView.FullRowSelect = True
            newListView.GridLines = True
            newListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            newListView.BackColor = Color.AliceBlue
            compareSummary.Add(newListView)
            compareSummary(loopIndex).Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Right
            comparisonTab.TabPages(loopIndex).Controls.Add(compareSummary(loopIndex))
        Next

    End Sub

    ''' <summary>
    ''' Rescales every loop's columns, not only the visible one, so a tab that was resized while
    ''' hidden is corrected when shown.
    ''' </summary>
    Private Sub comparisonTab_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comparisonTab.SelectedIndexChanged
        If formLoaded Then
            For loopIndex As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
                For columnIndex As Integer = 0 To compareSummary(loopIndex).Columns.Count - 1
                    compareSummary(loopIndex).Columns(columnIndex).Width = columnWidthCoefficient(columnIndex) * compareSummary(loopIndex).Size.Width
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same proportional rescale as on tab change, run whenever the anchored tab control resizes
    ''' with the form.
    ''' </summary>
    Private Sub comparisonTab_SizeChanged(sender As Object, e As EventArgs) Handles comparisonTab.SizeChanged
        If formLoaded Then
            For loopIndex As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
                For columnIndex As Integer = 0 To compareSummary(loopIndex).Columns.Count - 1
                    compareSummary(loopIndex).Columns(columnIndex).Width = columnWidthCoefficient(columnIndex) * compareSummary(loopIndex).Size.Width
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Comparison runs only when a second configuration already exists, and the view is refreshed
    ''' only if the load succeeded.
    ''' </summary>
    Private Sub btnLoadConfig1_Click(sender As Object, e As EventArgs) Handles btnLoadConfig1.Click
        LoadCompareSets1()
        If Config2Loaded Then PerformComparison()
        If Config1Loaded Then GenerateCompareListView()
    End Sub

    ''' <summary>
    ''' Reads config 1 from a workbook through Excel interop. On the first load it builds the row
    ''' structure; on later loads it overwrites slot 0 in place.
    ''' </summary>
    Private Sub LoadCompareSets1()
        Dim dlgLoadFile As New OpenFileDialog()
        Try

            With dlgLoadFile
                .DefaultExt = "xlsx"
                .Filter = "xlsx files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                .FilterIndex = 1
                .Title = "Load File"
            End With

            ''''' show the open file dialog
            If dlgLoadFile.ShowDialog() = DialogResult.OK Then

                'Open file in Excel
                Dim objExcel As New Excel.Application
                Dim objWorkbooks As Excel.Workbook = Nothing
                Try
                objWorkbooks = objExcel.Workbooks.Open(dlgLoadFile.FileName)

                txtConfigPath1.Text = dlgLoadFile.FileName
                ' Keeps the file name without folder or extension. For "C:\cfg\boardA.xlsx" the
                ' last backslash is at 6 and the dot at 13, giving Substring(7, 6) = "boardA".
                txtDisplayName1.Text = dlgLoadFile.FileName.Substring(dlgLoadFile.FileName.LastIndexOf("\") + 1, dlgLoadFile.FileName.LastIndexOf(".") - (dlgLoadFile.FileName.LastIndexOf("\") + 1))
                Dim objWorksheet As Excel.Worksheet
                Dim NumberOfWorksheet As Integer
                Dim rowIndex As Integer
                Dim loopIndex As Integer
                NumberOfWorksheet = objWorkbooks.Worksheets.Count
                ' The structure is cleared only while no config 1 exists, so reloading keeps the
                ' rows that config 2 may already fill.
                If Config1Loaded = False Then deviceCompareSets.Clear()

                For loopIndex = 0 To (Device(SelectedDeviceIndex).NumberOfLoops - 1)
                    rowIndex = 2
                    ' Worksheets are one-based, so loop n is read from sheet n+1. A workbook with
                    ' fewer sheets than loops throws and ends in the message box.
                    objWorksheet = objWorkbooks.Worksheets(loopIndex + 1)
                    If Config1Loaded = False Then
                        Dim newPMBusCompareSet As New List(Of PMBusComapreSet)
                        ' Reading stops at the first row whose command name is blank, so any rows
                        ' after a gap are ignored.
                        Do Until objWorksheet.Cells(rowIndex, nameIndex).value = ""
                            Dim newPMBusCommand As New PMBusComapreSet
                            newPMBusCommand.CommandCode = objWorksheet.Cells(rowIndex, codeIndex).value
                            newPMBusCommand.CommandName = objWorksheet.Cells(rowIndex, nameIndex).value
                            ' "0x" is prefixed so file data has the same form as device reads,
                            ' which also prefix "0x"; otherwise equal values would compare as
                            ' different.
                            newPMBusCommand.DataList.Add("0x" & objWorksheet.Cells(rowIndex, dataIndex).value)
                            newPMBusCommand.MeaningList.Add(objWorksheet.Cells(rowIndex, meaningIndex).value)
                            ' Empty slot 1 entries reserve room for config 2, which assigns by
                            ' index and cannot add entries.
                            newPMBusCommand.DataList.Add("")
                            newPMBusCommand.MeaningList.Add("")
                            newPMBusCompareSet.Add(newPMBusCommand)
                            rowIndex = rowIndex + 1
                        Loop
                        deviceCompareSets.Add(newPMBusCompareSet)
                    Else
                        Do Until objWorksheet.Cells(rowIndex, nameIndex).value = ""
                            ' Positional overwrite: sheet row r updates stored row r-2. A sheet
                            ' longer than the stored list throws, and the outer Catch reports it.
                            deviceCompareSets(loopIndex)(rowIndex - 2).DataList(0) = "0x" & objWorksheet.Cells(rowIndex, dataIndex).value
                            deviceCompareSets(loopIndex)(rowIndex - 2).MeaningList(0) = objWorksheet.Cells(rowIndex, meaningIndex).value
                            rowIndex = rowIndex + 1
                        Loop
                    End If
                Next

                Finally
                    ' Runs even when reading throws, so the workbook is closed and Excel quits
                    ' before the outer Catch shows its message. Config1Loaded is then left
                    ' unchanged.
                    If objWorkbooks IsNot Nothing Then objWorkbooks.Close()
                    objExcel.Quit()
                End Try

                Config1Loaded = True

                For loopIndex = 0 To (Device(SelectedDeviceIndex).NumberOfLoops - 1)
                    ' Columns 2 and 3 are config 1's data and meaning. Header text is set here
                    ' because the display-name handler skips on the first load, when the name is
                    ' set before the flag.
                    compareSummary(loopIndex).Columns(2).Text = "Data (" & txtDisplayName1.Text & ")"
                    compareSummary(loopIndex).Columns(3).Text = "Meaning (" & txtDisplayName1.Text & ")"
                Next

                ' Config 2 controls are enabled only now, since config 2 writes into rows that
                ' config 1 created.
                btnLoadConfig2.Enabled = True
                btnReadDevice2.Enabled = True
                txtDisplayName2.Enabled = True
            Else
                ' Cancelling the dialog drops the loaded state, so the next successful load clears
                ' and rebuilds all rows.
                Config1Loaded = False
            End If
        Catch e As Exception
            MsgBox("Invalid Config File!")
        End Try

    End Sub

    ''' <summary>
    ''' Unlike config 1, comparison and redraw run even if the dialog was cancelled, using whatever
    ''' slot 1 already holds.
    ''' </summary>
    Private Sub btnLoadConfig2_Click(sender As Object, e As EventArgs) Handles btnLoadConfig2.Click
        LoadCompareSets2()
        PerformComparison()
        GenerateCompareListView()
    End Sub

    ''' <summary>
    ''' Reads config 2 from a workbook into slot 1 of the existing rows. It never adds rows, so it
    ''' depends on config 1 having built them.
    ''' </summary>
    Private Sub LoadCompareSets2()
        Dim dlgLoadFile As New OpenFileDialog()
        Try
            With dlgLoadFile
                .DefaultExt = "xlsx"
                .Filter = "xlsx files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
                .FilterIndex = 1
                .Title = "Load File"
            End With

            ''''' show the open file dialog
            If dlgLoadFile.ShowDialog() = DialogResult.OK Then

                'Open file in Excel
                Dim objExcel As New Excel.Application
                Dim objWorkbooks As Excel.Workbook = Nothing
                Try
                objWorkbooks = objExcel.Workbooks.Open(dlgLoadFile.FileName)

                txtConfigPath2.Text = dlgLoadFile.FileName
                txtDisplayName2.Text = dlgLoadFile.FileName.Substring(dlgLoadFile.FileName.LastIndexOf("\") + 1, dlgLoadFile.FileName.LastIndexOf(".") - (dlgLoadFile.FileName.LastIndexOf("\") + 1))
                Dim objWorksheet As Excel.Worksheet
                Dim NumberOfWorksheet As Integer
                Dim rowIndex As Integer

                NumberOfWorksheet = objWorkbooks.Worksheets.Count
                For loopIndex = 0 To (Device(SelectedDeviceIndex).NumberOfLoops - 1)
                    rowIndex = 2
                    objWorksheet = objWorkbooks.Worksheets(loopIndex + 1)
                    ' Rows are matched by position, as in config 1's reload. A sheet with more
                    ' named rows than the stored list throws and shows the message.
                    Do Until objWorksheet.Cells(rowIndex, nameIndex).value = ""
                        deviceCompareSets(loopIndex)(rowIndex - 2).DataList(1) = "0x" & objWorksheet.Cells(rowIndex, dataIndex).value
                        deviceCompareSets(loopIndex)(rowIndex - 2).MeaningList(1) = objWorksheet.Cells(rowIndex, meaningIndex).value
                        rowIndex = rowIndex + 1
                    Loop
                Next

                Finally
                    If objWorkbooks IsNot Nothing Then objWorkbooks.Close()
                    objExcel.Quit()
                End Try

                Config2Loaded = True

                ' The differences-only option appears once a second side exists, because that view
                ' reads slot 1 of every listed row.
                radShowDiff.Visible = True

                For loopIndex = 0 To (Device(SelectedDeviceIndex).NumberOfLoops - 1)
                    ' Columns 4 and 5 hold config 2's data and meaning.
                    compareSummary(loopIndex).Columns(4).Text = "Data (" & txtDisplayName2.Text & ")"
                    compareSummary(loopIndex).Columns(5).Text = "Meaning (" & txtDisplayName2.Text & ")"
                Next

            Else
                Config2Loaded = False
            End If
        Catch e As Exception
            MsgBox("Invalid Config File!")
        End Try
    End Sub

    ''' <summary>
    ''' Config 1 read from the device; comparison is skipped until a config 2 exists.
    ''' </summary>
    Private Sub btnReadDevice1_Click(sender As Object, e As EventArgs) Handles btnReadDevice1.Click
        DeviceValueToCompareSet(config1Index)
        If Config2Loaded Then PerformComparison()
        GenerateCompareListView()
    End Sub

    ''' <summary>
    ''' Shows the differences option just as a config 2 file load does.
    ''' </summary>
    Private Sub btnReadDevice2_Click(sender As Object, e As EventArgs) Handles btnReadDevice2.Click
        DeviceValueToCompareSet(config2Index)
        PerformComparison()
        GenerateCompareListView()
        radShowDiff.Visible = True
    End Sub

    ''' <summary>
    ''' Turns the device's read buffers into compare rows for one slot. Each loop is first gathered
    ''' into a temporary string table, then copied into deviceCompareSets, either building new rows
    ''' or overwriting the slot at matching positions.
    ''' </summary>
    Private Sub DeviceValueToCompareSet(configIndex As Integer)
        Dim codeString As String
        Dim nameString As String
        Dim dataString As String = ""
        Dim meaningString As String

        Dim codeNo = 0
        Dim nameNo = 1
        Dim dataNo = 2
        Dim meaningNo = 3

        ' Sub-row names in buffer order. With a count of 5, the last name is never used.
        Dim SMBAlertList As String() = {"STATUS_VOUT", "STATUS_IOUT", "STATUS_INPUT", "STATUS_TEMPERATURE", "STATUS_CML", "STATUS_MFR_SPECIFIC"}

        ' Seven bytes, indices 0 to 6, hold one command's raw bytes for PMBusDecode. The array is
        ' reused across commands.
        Dim rawData As Byte() = New Byte(6) {}
        SetSMBAlertMaskNumber(SelectedDeviceIndex)

        Dim commandNo As Integer = 0
        If Config1Loaded = False Then deviceCompareSets.Clear()

        For loopIndex As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1

            ' Up to 501 rows of code, name, data and meaning. Unfilled cells stay Nothing, which
            ' VB string comparison treats as equal to "", and that ends the copy loop below.
            Dim compareSet(500, 3) As String
            commandNo = 0

            SetPMBusList(SelectedDeviceIndex, loopIndex)

            For commandIndex As Integer = 0 To NoPMBusCommand - 1

                ' Commands of type "W" produce no row; every other type is shown with its
                ' read-back value.
                If pmbusCommandSet(commandIndex).Type <> "W" Then
                    ' A code of 7 gives Hex "7", padded to "07".
                    codeString = Hex(pmbusCommandSet(commandIndex).Code).PadLeft(2, "0")
                    nameString = pmbusCommandSet(commandIndex).Command
                    ' SMBALERT_MASK becomes a header row with empty data, followed by one row per
                    ' status register with no code.
                    If nameString = "SMBALERT_MASK" Then
                        dataString = ""
                        meaningString = ""
                        compareSet(commandNo, codeNo) = codeString
                        compareSet(commandNo, nameNo) = nameString
                        compareSet(commandNo, dataNo) = dataString
                        compareSet(commandNo, meaningNo) = meaningString
                        commandNo = commandNo + 1
                        For SMBAlertIndex As Integer = 0 To NoSMBAlertMask - 1
                            codeString = ""
                            nameString = SMBAlertList(SMBAlertIndex)
                            ' Each status value sits three buffer columns apart, starting at
                            ' column 2: index 0 reads column 2, index 1 reads column 5, index 2
                            ' reads column 8.
                            dataString = Hex(Device(SelectedDeviceIndex).LoopNumber(loopIndex).PMBusReadBuffer(commandIndex, SMBAlertIndex * 3 + 2)).PadLeft(2, "0")
                            meaningString = dataString
                            compareSet(commandNo, codeNo) = codeString
                            compareSet(commandNo, nameNo) = nameString
                            compareSet(commandNo, dataNo) = dataString
                            compareSet(commandNo, meaningNo) = meaningString
                            commandNo = commandNo + 1
                        Next
                    ElseIf pmbusCommandSet(commandIndex).Type = "B" Then
                        For bytesIndex As Integer = 0 To pmbusCommandSet(commandIndex).NumberOfBytes - 1
                            ' Each new byte is prepended, so the last byte ends up leftmost.
                            ' Buffer bytes 34 then 12 give "1234", a little-endian value shown
                            ' most significant first.
                            dataString = Hex(Device(SelectedDeviceIndex).LoopNumber(loopIndex).PMBusReadBuffer(commandIndex, bytesIndex + 2)).PadLeft(2, "0") & dataString
                            rawData(0) = pmbusCommandSet(commandIndex).NumberOfBytes
                            rawData(bytesIndex + 1) = Device(SelectedDeviceIndex).LoopNumber(loopIndex).PMBusReadBuffer(commandIndex, bytesIndex + 2)
                        Next
                        meaningString = PMBusDecode(pmbusCommandSet(commandIndex).Code, rawData)
                        compareSet(commandNo, codeNo) = codeString
                        compareSet(commandNo, nameNo) = nameString
                        compareSet(commandNo, dataNo) = dataString
                        compareSet(commandNo, meaningNo) = meaningString
                        commandNo = commandNo + 1
                    Else
                        ' For other types, data starts at buffer column 1 and rawData holds the
                        ' bytes from index 0, without a count.
                        For bytesIndex As Integer = 0 To pmbusCommandSet(commandIndex).NumberOfBytes - 1
                            dataString = Hex(Device(SelectedDeviceIndex).LoopNumber(loopIndex).PMBusReadBuffer(commandIndex, bytesIndex + 1)).PadLeft(2, "0") & dataString
                            rawData(bytesIndex) = Device(SelectedDeviceIndex).LoopNumber(loopIndex).PMBusReadBuffer(commandIndex, bytesIndex + 1)
                        Next
                        meaningString = PMBusDecode(pmbusCommandSet(commandIndex).Code, rawData)
                        compareSet(commandNo, codeNo) = codeString
                        compareSet(commandNo, nameNo) = nameString
                        compareSet(commandNo, dataNo) = dataString
                        compareSet(commandNo, meaningNo) = meaningString
                        commandNo = commandNo + 1
                    End If
                    ' Needed because both byte loops prepend to dataString; without the reset, one
                    ' command's hex would carry into the next.
                    dataString = ""
                End If
            Next

            'Copy to devicecompare set ready to use...
            commandNo = 0
            ' With no config 1 present, new rows are built holding the device values in slot 0,
            ' whatever configIndex was passed.
            If Config1Loaded = False Then
                Dim newPMBusCompareSet As New List(Of PMBusComapreSet)
                Do Until compareSet(commandNo, nameNo) = ""
                    Dim newPMBusCommand As New PMBusComapreSet
                    newPMBusCommand.CommandCode = compareSet(commandNo, codeNo)
                    newPMBusCommand.CommandName = compareSet(commandNo, nameNo)
                    newPMBusCommand.DataList.Add("0x" & compareSet(commandNo, dataNo))
                    newPMBusCommand.MeaningList.Add(compareSet(commandNo, meaningNo))
                    newPMBusCommand.DataList.Add("")
                    newPMBusCommand.MeaningList.Add("")
                    newPMBusCompareSet.Add(newPMBusCommand)
                    commandNo = commandNo + 1
                Loop
                deviceCompareSets.Add(newPMBusCompareSet)
            Else
                Do Until compareSet(commandNo, nameNo) = ""
                    ' Positional overwrite into the requested slot, so the device's row order must
                    ' match the stored rows.
                    deviceCompareSets(loopIndex)(commandNo).DataList(configIndex) = "0x" & compareSet(commandNo, dataNo)
                    deviceCompareSets(loopIndex)(commandNo).MeaningList(configIndex) = compareSet(commandNo, meaningNo)
                    commandNo = commandNo + 1
                Loop
            End If

            Erase compareSet
        Next

        ' Reading into slot 0 unlocks the config 2 controls, just as loading config 1 from a file
        ' does.
        If configIndex = config1Index Then
            Config1Loaded = True
            btnLoadConfig2.Enabled = True
            btnReadDevice2.Enabled = True
            txtDisplayName2.Enabled = True

            txtConfigPath1.Text = "Read From Device"
            txtDisplayName1.Text = "Current Device"
        Else
            Config2Loaded = True

            txtConfigPath2.Text = "Read From Device"
            txtDisplayName2.Text = "Current Device"
        End If
    End Sub

    ''' <summary>
    ''' Chooses the command table and count for the device family. Two families choose per loop
    ''' between switcher and LDO tables by the loop's switcher type. An unlisted family leaves the
    ''' previous table in place.
    ''' </summary>
    Private Sub SetPMBusList(ByVal deviceIndex As Integer, ByVal loopIndex As Integer)
        Select Case Device(deviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2"
                NoPMBusCommand = PMBusCommandList.NoAcadiaPMBusCommandSwitcher
                pmbusCommandSet = PMBusCommandList.AcadiaPMBusCommandSwitcher


            Case "AcadieR0"
                NoPMBusCommand = PMBusCommandList.NoAcadieR0PMBusCommandSwitcher
                pmbusCommandSet = PMBusCommandList.AcadieR0PMBusCommandSwitcher

            Case "Baxter"
                NoPMBusCommand = PMBusCommandList.NoBaxterPMBusCommand
                pmbusCommandSet = PMBusCommandList.BaxterPMBusCommand

            Case "Comanche"
                NoPMBusCommand = PMBusCommandList.NoComanchePMBusCommand
                pmbusCommandSet = PMBusCommandList.ComanchePMBusCommand

            Case "M2"
                NoPMBusCommand = PMBusCommandList.NoM2PMBusCommand
                pmbusCommandSet = PMBusCommandList.M2PMBusCommand

            Case "Manhattan", "ManhattanSVID"
                NoPMBusCommand = PMBusCommandList.NoManhattanPMBusCommand
                pmbusCommandSet = PMBusCommandList.ManhattanPMBusCommand

            Case "ManhattanSVIDR1"
                NoPMBusCommand = PMBusCommandList.NoManhattanSVIDR1PMBusCommand
                pmbusCommandSet = PMBusCommandList.ManhattanSVIDR1PMBusCommand

            Case "Rocky"
                If Device(SelectedDeviceIndex).LoopNumber(loopIndex).SwitcherType = CONST_SWITCHERTYPE_SWITCHER Then

                    NoPMBusCommand = PMBusCommandList.NoRockyPMBusCommandSwitcher
                    pmbusCommandSet = PMBusCommandList.RockyPMBusCommandSwitcher
                Else
                    NoPMBusCommand = PMBusCommandList.NoRockyPMBusCommandLDO
                    pmbusCommandSet = PMBusCommandList.RockyPMBusCommandLDO
                End If

            Case "RockyR2"
                If Device(SelectedDeviceIndex).LoopNumber(loopIndex).SwitcherType = CONST_SWITCHERTYPE_SWITCHER Then
                    NoPMBusCommand = PMBusCommandList.NoRockyR2PMBusCommandSwitcher
                    pmbusCommandSet = PMBusCommandList.RockyR2PMBusCommandSwitcher
                Else
                    NoPMBusCommand = PMBusCommandList.NoRockyR2PMBusCommandLDO
                    pmbusCommandSet = PMBusCommandList.RockyR2PMBusCommandLDO
                End If

            Case "Salem"
                NoPMBusCommand = PMBusCommandList.NoSalemPMBusCommand
                pmbusCommandSet = PMBusCommandList.SalemPMBusCommand

            Case Else
        End Select

    End Sub

    ''' <summary>
    ''' Sets how many status sub-rows SMBALERT_MASK expands into for the family; an unlisted family
    ''' keeps the earlier count.
    ''' </summary>
    Private Sub SetSMBAlertMaskNumber(deviceIndex As Integer)
        Select Case Device(deviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Baxter"
                NoSMBAlertMask = 6
            Case "Manhattan", "ManhattanSVID", "Evsanor", "Rocky", "RockyR2", "Salem", "ManhattanSVIDR1"
                NoSMBAlertMask = 5
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Redraws every loop's list view from deviceCompareSets using the IsDifferent flags set by the
    ''' last PerformComparison. It shows all rows or only differing ones, depending on the radio
    ''' buttons.
    ''' </summary>
    Private Sub GenerateCompareListView()
        If radShowAll.Checked Then
            For loopIndex As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
                compareSummary(loopIndex).Items.Clear()
                For Each aCommand In deviceCompareSets(loopIndex)
                    Dim newRow As ListViewItem = compareSummary(loopIndex).Items.Add(aCommand.CommandCode)
                    newRow.SubItems.Add(aCommand.CommandName)
                    newRow.SubItems.Add(aCommand.DataList(config1Index))
                    newRow.SubItems.Add(aCommand.MeaningList(config1Index))
                    ' Config 2 cells and colouring are added only when a second side exists;
                    ' otherwise rows have four cells.
                    If Config2Loaded Then
                        newRow.SubItems.Add(aCommand.DataList(config2Index))
                        newRow.SubItems.Add(aCommand.MeaningList(config2Index))
                        ' The whole row is coloured, so a change in either data or meaning marks
                        ' every cell.
                        If aCommand.IsDifferent Then
                            For columnIndex = 0 To newRow.SubItems.Count - 1
                                newRow.SubItems(columnIndex).BackColor = Color.LightCoral
                            Next
                        Else
                            For columnIndex = 0 To newRow.SubItems.Count - 1
                                newRow.SubItems(columnIndex).BackColor = Color.AliceBlue
                            Next
                        End If
                    End If
                Next

            Next
        Else
            ' Differences-only view: rows are listed only when flagged, always with all six cells
            ' and the plain background.
            For loopIndex As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
                compareSummary(loopIndex).Items.Clear()
                For Each aCommand In deviceCompareSets(loopIndex)
                    If aCommand.IsDifferent Then
                        Dim newRow As ListViewItem = compareSummary(loopIndex).Items.Add(aCommand.CommandCode)
                        newRow.SubItems.Add(aCommand.CommandName)
                        newRow.SubItems.Add(aCommand.DataList(config1Index))
                        newRow.SubItems.Add(aCommand.MeaningList(config1Index))
                        newRow.SubItems.Add(aCommand.DataList(config2Index))
                        newRow.SubItems.Add(aCommand.MeaningList(config2Index))
                        For columnIndex = 0 To newRow.SubItems.Count - 1
                            newRow.SubItems(columnIndex).BackColor = Color.AliceBlue
                        Next
                    End If
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Sets IsDifferent on every row. Any data mismatch counts, so "0x0A" against "0x0B" is
    ''' different, as is a value against an unfilled "" slot. Matching data still counts as
    ''' different when the meanings differ, except for MFR_ID.
    ''' </summary>
    Private Sub PerformComparison()
        For loopIndex As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
            For commandIndex As Integer = 0 To deviceCompareSets(loopIndex).Count - 1
                If deviceCompareSets(loopIndex)(commandIndex).DataList(config1Index) <> deviceCompareSets(loopIndex)(commandIndex).DataList(config2Index) Then
                    deviceCompareSets(loopIndex)(commandIndex).IsDifferent = True
                Else
                    If deviceCompareSets(loopIndex)(commandIndex).MeaningList(config1Index) <> deviceCompareSets(loopIndex)(commandIndex).MeaningList(config2Index) Then  '' For MFR_ID situation, when config_1 and config2 have same data for MFR_ID
                        ' For MFR_ID a meaning-only difference does not count as a difference.
                        If deviceCompareSets(loopIndex)(commandIndex).CommandName <> "MFR_ID" Then
                            deviceCompareSets(loopIndex)(commandIndex).IsDifferent = True
                        Else
                            deviceCompareSets(loopIndex)(commandIndex).IsDifferent = False
                        End If
                    Else
                        deviceCompareSets(loopIndex)(commandIndex).IsDifferent = False
                    End If
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Fires for both radio buttons, since checking one unchecks the other, and redraws the view in
    ''' the chosen mode.
    ''' </summary>
    Private Sub radShowAll_CheckedChanged(sender As Object, e As EventArgs) Handles radShowAll.CheckedChanged
        If formLoaded Then GenerateCompareListView()
    End Sub

    ''' <summary>
    ''' Lets the user rename the config 1 headers; ignored until config 1 exists, so early text
    ''' changes do not touch the headers.
    ''' </summary>
    Private Sub txtDisplayName1_TextChanged(sender As Object, e As EventArgs) Handles txtDisplayName1.TextChanged
        If Config1Loaded Then
            For loopIndex As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
                compareSummary(loopIndex).Columns(2).Text = "Data (" & txtDisplayName1.Text & ")"
                compareSummary(loopIndex).Columns(3).Text = "Meaning (" & txtDisplayName1.Text & ")"
            Next
        End If
    End Sub

    ''' <summary>
    ''' Same header renaming for config 2's columns 4 and 5.
    ''' </summary>
    Private Sub txtDisplayName2_TextChanged(sender As Object, e As EventArgs) Handles txtDisplayName2.TextChanged
        If Config2Loaded Then
            For loopIndex As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
                compareSummary(loopIndex).Columns(4).Text = "Data (" & txtDisplayName2.Text & ")"
                compareSummary(loopIndex).Columns(5).Text = "Meaning (" & txtDisplayName2.Text & ")"
            Next
        End If
    End Sub
End Class
