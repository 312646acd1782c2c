''' <summary>
''' Reads the selected device's PMBus registers and lists each readable one as register name, raw
''' hex value and decoded meaning, with rows shaded alternately. The constructor starts the read,
''' then picks one of two table builders by device family and silicon version. Both builders fill
''' the shared lvwDecodeItem array first and then copy its rows into the list in the same order. The
''' two export handlers read that array rather than the list, so the two must stay in step: CSV
''' export writes one array row per list item, and the Excel export copies every array row below a
''' bold header.
''' </summary>
Public Class ManhattanRegMapDecoder

    Public lvwDecode As ListView
    ''' <summary>
    ''' Row buffer behind the list, with name, hex value and decoded text in columns 0 to 2; column
    ''' 3 is not written here. Each builder clears it before refilling.
    ''' </summary>
    Dim lvwDecodeItem(500, 3), reg(500, 7) As String
    Dim currentRegister As stRegisterList
    Dim currentCatagory As String = "", previousCatagory As String = ""
    Dim recentlySavedDecode As String

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

        UsbCommandModule.ReadPMBusCommand(GlobalVariables.SelectedDeviceIndex, GlobalVariables.SelectedLoopIndex)

        ' Families other than these three get no rows.
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Manhattan"
                UpdateRegisterSummary()
            Case "ManhattanSVID"
                ' A ManhattanSVID part with SiliconVersion 0 uses the plain Manhattan command
                ' list; any other silicon version uses the SVID R1 list.
                If GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).SiliconVersion = 0 Then
                    UpdateRegisterSummary()
                Else
                    UpdateRegisterSummarySVIDR1()
                End If
            Case "ManhattanSVIDR1"
                UpdateRegisterSummarySVIDR1()
        End Select

        ' Gives the decoded-text column whatever width the first two columns leave, less 30; for
        ' example, a 600-wide list with columns of 150 and 100 leaves 320.
        lvwRegDecode.Columns(2).Width = lvwRegDecode.Width - lvwRegDecode.Columns(1).Width - lvwRegDecode.Columns(0).Width - 30
       
    End Sub

    ''' <summary>
    ''' Skips commands whose Type is W, so the row index m moves independently of the command index
    ''' i, while the read buffer stays indexed by i. The empty Catch swallows any exception; one
    ''' raised while filling the array means no rows reach the list.
    ''' </summary>
    Private Sub UpdateRegisterSummary()
        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)
        Dim m, a As Integer
        Dim bData(6) As Byte
        Dim tempString As String
        Dim statusDescription() As String = {"STATUS_VOUT", "STATUS_IOUT", "STATUS_INPUT", "STATUS_TEMPERATURE", "STATUS_CML", "STATUS_MFR_SPECIFIC"}

        m = 0

        Try
            For i = 0 To PMBusCommandList.ManhattanPMBusCommand.Length - 1
                If PMBusCommandList.ManhattanPMBusCommand(i).Type <> "W" Then
                    Dim Item As New ListViewItem
                    ' SMBALERT_MASK takes six rows: a header holding only the name, whose value
                    ' cells stay empty after the clear, then one indented row for each of the
                    ' first five status names.
                    If PMBusCommandList.ManhattanPMBusCommand(i).Command = "SMBALERT_MASK" Then
                        lvwDecodeItem(m, 0) = PMBusCommandList.ManhattanPMBusCommand(i).Command
                        For a = 0 To 4
                            m += 1
                            lvwDecodeItem(m, 0) = "      " + statusDescription(a)

                            ' Each mask byte comes from buffer offset a*3+2, so the five rows read
                            ' bytes 2, 5, 8, 11 and 14. The same zero-padded hex text, such as 07
                            ' for 7, fills both the value and decoded columns.
                            lvwDecodeItem(m, 1) = Hex(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusReadBuffer(i, a * 3 + 2)).PadLeft(2, "0"c)
                            lvwDecodeItem(m, 2) = Hex(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusReadBuffer(i, a * 3 + 2)).PadLeft(2, "0"c)
                        Next

                    Else
                        lvwDecodeItem(m, 0) = PMBusCommandList.ManhattanPMBusCommand(i).Command
                        tempString = ""

                        ' Bytes start at buffer offset 1, and each byte's text is put in front of
                        ' the text so far, so the last byte read is shown first, just after the 0x
                        ' prefix.
                        For n = 0 To PMBusCommandList.ManhattanPMBusCommand(i).NumberOfBytes - 1
                            bData(n) = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusReadBuffer(i, n + 1)
                            tempString = UtilityModule.Bin2Hex(UtilityModule.Int2Bin(bData(n), 8)) + tempString
                        Next

                        tempString = "0x" + tempString
                        lvwDecodeItem(m, 1) = tempString
                        ' The decoder receives the whole seven-byte bData array, which is reused
                        ' for every command.
                        lvwDecodeItem(m, 2) = UtilityModule.PMBusDecode(PMBusCommandList.ManhattanPMBusCommand(i).Code, bData)
                    End If
                    ' After an SMBALERT_MASK block, m already points at its last status row. For
                    ' example, a header at row 3 puts its status rows at 4 to 8 and the next
                    ' command at 9.
                    m += 1

                End If
            Next

            Dim ColorList() As Color = {Color.White, Color.LightGray}

            ' List item k matches array row k; even rows are white and odd rows light gray.
            For i = 0 To (m - 1)
                Dim Item = lvwRegDecode.Items.Add(lvwDecodeItem(i, 0))
                Item.SubItems.Add(lvwDecodeItem(i, 1))
                Item.SubItems.Add(lvwDecodeItem(i, 2))

                Item.SubItems(0).BackColor = ColorList(i Mod 2)
                Item.SubItems(1).BackColor = ColorList(i Mod 2)
                Item.SubItems(2).BackColor = ColorList(i Mod 2)

            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Same steps as UpdateRegisterSummary, but over the SVID R1 command list, whose positions
    ''' index the read buffer.
    ''' </summary>
    Private Sub UpdateRegisterSummarySVIDR1()
        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)
        Dim m, a As Integer
        Dim bData(6) As Byte
        Dim tempString As String
        Dim statusDescription() As String = {"STATUS_VOUT", "STATUS_IOUT", "STATUS_INPUT", "STATUS_TEMPERATURE", "STATUS_CML", "STATUS_MFR_SPECIFIC"}

        m = 0

        Try
            For i = 0 To PMBusCommandList.ManhattanSVIDR1PMBusCommand.Length - 1
                If PMBusCommandList.ManhattanSVIDR1PMBusCommand(i).Type <> "W" Then
                    Dim Item As New ListViewItem
                    If PMBusCommandList.ManhattanSVIDR1PMBusCommand(i).Command = "SMBALERT_MASK" Then
                        lvwDecodeItem(m, 0) = PMBusCommandList.ManhattanSVIDR1PMBusCommand(i).Command
                        For a = 0 To 4
                            m += 1
                            lvwDecodeItem(m, 0) = "      " + statusDescription(a)

                            lvwDecodeItem(m, 1) = Hex(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusReadBuffer(i, a * 3 + 2)).PadLeft(2, "0"c)
                            lvwDecodeItem(m, 2) = Hex(GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusReadBuffer(i, a * 3 + 2)).PadLeft(2, "0"c)
                        Next

                    Else
                        lvwDecodeItem(m, 0) = PMBusCommandList.ManhattanSVIDR1PMBusCommand(i).Command
                        tempString = ""

                        For n = 0 To PMBusCommandList.ManhattanSVIDR1PMBusCommand(i).NumberOfBytes - 1
                            bData(n) = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(0).PMBusReadBuffer(i, n + 1)
                            tempString = UtilityModule.Bin2Hex(UtilityModule.Int2Bin(bData(n), 8)) + tempString
                        Next

                        tempString = "0x" + tempString
                        lvwDecodeItem(m, 1) = tempString
                        lvwDecodeItem(m, 2) = UtilityModule.PMBusDecode(PMBusCommandList.ManhattanSVIDR1PMBusCommand(i).Code, bData)
                    End If
                    m += 1

                End If
            Next

            Dim ColorList() As Color = {Color.White, Color.LightGray}

            For i = 0 To (m - 1)
                Dim Item = lvwRegDecode.Items.Add(lvwDecodeItem(i, 0))
                Item.SubItems.Add(lvwDecodeItem(i, 1))
                Item.SubItems.Add(lvwDecodeItem(i, 2))

                Item.SubItems(0).BackColor = ColorList(i Mod 2)
                Item.SubItems(1).BackColor = ColorList(i Mod 2)
                Item.SubItems(2).BackColor = ColorList(i Mod 2)

            Next

        Catch ex As Exception

        End Try
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim SaveFileDialog1 As New SaveFileDialog
        'Opens the File dialog
        With SaveFileDialog1
            .DefaultExt = "csv"
            .Filter = "Comma Separated Values (*.csv)|*.csv|All Files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
            ' When recentlySavedDecode holds a path, the dialog opens in its folder, using the
            ' text after the last backslash as the file name.
            If recentlySavedDecode <> "" Then
                .InitialDirectory = IO.Path.GetDirectoryName(recentlySavedDecode)
                .FileName = recentlySavedDecode.Substring(recentlySavedDecode.LastIndexOf("\") + 1)
            End If
        End With


        'Displays the Savefile dialog
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim sw As New IO.StreamWriter(SaveFileDialog1.FileName)
            Dim m As Integer
            Dim Line As String

            sw.WriteLine("Register,Register Value,Register Decoded")

            m = 0

            For Each currentItem As ListViewItem In lvwRegDecode.Items
                ' Each line is built from the array row at the item's position, not from the item
                ' itself.
                Line = lvwDecodeItem(m, 0) + "," + lvwDecodeItem(m, 1) + "," + lvwDecodeItem(m, 2)
                sw.WriteLine(Line)
                m = m + 1
            Next

            'close the file.
            sw.Close()

        End If

        SaveFileDialog1.Dispose()
        SaveFileDialog1 = Nothing
    End Sub

    Private Sub btnExportToXLS_Click(sender As System.Object, e As System.EventArgs) Handles btnExportToXLS.Click
        Dim SaveFileDialog1 As New SaveFileDialog
        Dim ItemsToExport(500, 2) As String
        Dim m, n As Integer

        m = 0
        n = 0
        Dim x As Double
        Dim y As Integer

        ' The array has four columns, so Length/4 is its row count, 501. Every row is copied,
        ' including empty ones past the last filled row.
        For x = 0 To (lvwDecodeItem.Length / 4) - 1
            For y = 0 To 2
                ItemsToExport(x, y) = lvwDecodeItem(x, y)
            Next
        Next

        'Opens the File dialog
        With SaveFileDialog1
            .DefaultExt = "xlsx"
            .Filter = "xlsx files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
        End With

        'Displays the Savefile dialog
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Dim row As Integer = 0
            Dim xls As New Microsoft.Office.Interop.Excel.Application
            Dim xlsBook As Microsoft.Office.Interop.Excel.Workbook
            Dim xlsSheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim xlsStdSheet As Microsoft.Office.Interop.Excel.Worksheet
            Dim xlsRange As Microsoft.Office.Interop.Excel.Range
            xls.Visible = False
            xlsBook = xls.Workbooks.Add
            xlsStdSheet = xlsBook.ActiveSheet
            ' The data goes on a new sheet added before the workbook's default sheet, which stays
            ' in the file.
            xlsSheet = CType(xlsBook.Sheets.Add(xlsStdSheet), Global.Microsoft.Office.Interop.Excel.Worksheet) 'Add worksheet 
            xlsSheet.Range("A1").Value = "Register"
            xlsSheet.Range("B1").Value = "Register Value"
            xlsSheet.Range("C1").Value = "Decoded Meaning"

            xlsSheet.Range("A1").Font.Bold = True
            xlsSheet.Range("B1").Font.Bold = True
            xlsSheet.Range("C1").Font.Bold = True

            ' One assignment writes the array into a 500-row, three-column block starting at A2;
            ' empty array cells leave blank cells.
            xlsSheet.Range("A2").Resize(500, 3).Value = ItemsToExport

            xlsBook.SaveAs(SaveFileDialog1.FileName)
            xlsSheet = Nothing
            xlsBook = Nothing
            ' Dropping the references and forcing a collection lets the COM wrappers be released,
            ' so the Excel process can exit after Quit.
            xls.Quit()
            xls = Nothing
            GC.Collect()
            SaveFileDialog1.Dispose()
            SaveFileDialog1 = Nothing
        End If
    End Sub
End Class
