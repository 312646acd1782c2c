' Builds a register summary for the currently selected device and lets it be saved as a CSV file
' or as an Excel workbook. The constructor fills the shared string buffer lvwDecodeItem from a
' designer register table. It inserts a header row each time the category changes, then copies the
' buffer into the lvwRegDecode list view. Both export handlers read that buffer, not the list
' view, so they save the rows as last filled. DecoderNode holds how many buffer rows were filled
' and is the CSV export's row limit.
Imports System.IO
Public Class MeldaraRegMapDecoder
    Public lvwDecode As System.Windows.Forms.ListView
    ''' <summary>
    ''' One row per list-view line, with room for 501 rows: column 0 is the name, 1 the raw value
    ''' and 2 the decoded text. Category header rows leave columns 1 and 2 empty.
    ''' </summary>
    Dim lvwDecodeItem(500, 3) As String
    ''' <summary>
    ''' Working copy of the designer table. Column 1 is the category, column 2 the display name, and
    ''' columns 3 to 6 are passed to SetRegister.
    ''' </summary>
    Dim reg(500, 7) As String
    Dim currentRegister As stRegisterList
    ''' <summary>
    ''' Compared against previousCatagory to detect where one category ends and the next begins
    ''' while walking the table.
    ''' </summary>
    Dim currentCatagory As String = ""
    Dim previousCatagory As String = ""
    ''' <summary>
    ''' When set, the CSV save dialog starts in this file's folder with this file's name.
    ''' </summary>
    Dim recentlyLoadedRegMap As String
    ''' <summary>
    ''' Count of filled rows in lvwDecodeItem after the last fill.
    ''' </summary>
    Dim DecoderNode As Integer

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        UpdateRegisterSummary()
    End Sub

    ''' <summary>
    ''' Walks the device's register table once, reading and decoding each register into
    ''' lvwDecodeItem. It then redraws the list view from that buffer.
    ''' </summary>
    Private Sub UpdateRegisterSummary()
        'Clear Decoded Array
        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)

        Dim i As Integer = 0
        Dim j As Integer = 0
        Dim item As ListViewItem
        Dim itemColor() As System.Drawing.Color

        ' Only IR3590 and IR3595 use the Meldara map. Every other part number falls through to the
        ' MeldaraB map.
        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).PartNumber
            Case "IR3590", "IR3595"
                reg = MeldaraRegisterDesigner.MeldaraDesignerReg
                Try
                    ' The table has 8 columns, so Length / 8 is its row count. A 120-row table
                    ' gives 960 / 8 = 120 iterations.
                    Do While i < (reg.Length) / 8
                        currentCatagory = reg(i, 1)
                        ' A new category emits an extra header row first. The header row advances
                        ' j but not i, so j ends up ahead of i by the number of categories.
                        If currentCatagory <> previousCatagory Then
                            lvwDecodeItem(j, 0) = reg(i, 1)
                            lvwDecodeItem(j, 1) = ""
                            lvwDecodeItem(j, 2) = ""
                            j += 1
                        End If
                        ' Built for every row, even for the special cases below that read fixed
                        ' registers and ignore it.
                        currentRegister = SetRegister(reg(i, 3), reg(i, 4), reg(i, 5), reg(i, 6))

                        lvwDecodeItem(j, 0) = reg(i, 2)
                        Select Case reg(i, 2)
                            Case "Loop 1 Iscale", "Loop 1 iscale"
                                ' Iscale spans two byte registers, combined as MSB × 256 + LSB.
                                ' For example, MSB 2 and LSB 16 give 528. The LSB register's name
                                ' selects the decode rule.
                                lvwDecodeItem(j, 1) = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_ISCALE_MSB) * 256 + GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_ISCALE_LSB).ToString
                                lvwDecodeItem(j, 2) = DecodeRegisterValue("Meldara", MeldaraRegisterList.Meldara.LOOP_1_ISCALE_LSB.Name, lvwDecodeItem(j, 1))
                            Case "Loop 2 Iscale", "Loop 2 iscale"
                                lvwDecodeItem(j, 1) = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_ISCALE_MSB) * 256 + GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_ISCALE_LSB).ToString
                                lvwDecodeItem(j, 2) = DecodeRegisterValue("Meldara", MeldaraRegisterList.Meldara.LOOP_2_ISCALE_LSB.Name, lvwDecodeItem(j, 1))
                            Case "Loop 1 Manual VID"
                                ' Manual VID is read as the main register times 2 plus the
                                ' separate LSB register. For example, 90 and 1 give 181. The
                                ' decoded text is keyed by the main register's name.
                                lvwDecodeItem(j, 1) = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID) * 2 + GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID_LSB).ToString
                                lvwDecodeItem(j, 2) = DecodeRegisterValue("Meldara", MeldaraRegisterList.Meldara.LOOP_1_MANUAL_VID.Name, lvwDecodeItem(j, 1))
                            Case "Loop 2 Manual VID"
                                lvwDecodeItem(j, 1) = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID) * 2 + GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID_LSB).ToString
                                lvwDecodeItem(j, 2) = DecodeRegisterValue("Meldara", MeldaraRegisterList.Meldara.LOOP_2_MANUAL_VID.Name, lvwDecodeItem(j, 1))
                            Case Else 'If else not iScale of manual VID decode it normally
                                lvwDecodeItem(j, 1) = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, currentRegister)
                                lvwDecodeItem(j, 2) = DecodeRegister(currentRegister)
                        End Select
                        previousCatagory = currentCatagory
                        i += 1
                        j += 1
                    Loop
                Catch ex As Exception
                    ' Any failure in the walk, such as a row index beyond the buffer, ends the
                    ' loop here. Because j is only advanced after a row is complete, the rows
                    ' finished before the failure are still shown.
                    MessageBox.Show("The register table is incomplete: " & ex.Message, "Register Decode", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
            Case Else
                ' Same walk as the branch above, but against the MeldaraB table and register list.
                ' Changes to one branch usually need the same change in the other.
                reg = MeldaraBRegisterDesigner.MeldaraBDesignerReg
                Try
                    Do While i < (reg.Length) / 8
                        currentCatagory = reg(i, 1)
                        If currentCatagory <> previousCatagory Then
                            lvwDecodeItem(j, 0) = reg(i, 1)
                            lvwDecodeItem(j, 1) = ""
                            lvwDecodeItem(j, 2) = ""
                            j += 1
                        End If
                        currentRegister = SetRegister(reg(i, 3), reg(i, 4), reg(i, 5), reg(i, 6))

                        lvwDecodeItem(j, 0) = reg(i, 2)
                        Select Case reg(i, 2)
                            Case "Loop 1 Iscale", "Loop 1 iscale"
                                lvwDecodeItem(j, 1) = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_ISCALE_MSB) * 256 + GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_ISCALE_LSB).ToString
                                lvwDecodeItem(j, 2) = DecodeRegisterValue("MeldaraB", MeldaraBRegisterList.MeldaraB.LOOP_1_ISCALE_LSB.Name, lvwDecodeItem(j, 1))
                            Case "Loop 2 Iscale", "Loop 2 iscale"
                                lvwDecodeItem(j, 1) = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_ISCALE_MSB) * 256 + GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_ISCALE_LSB).ToString
                                lvwDecodeItem(j, 2) = DecodeRegisterValue("MeldaraB", MeldaraBRegisterList.MeldaraB.LOOP_2_ISCALE_LSB.Name, lvwDecodeItem(j, 1))
                            Case "Loop 1 Manual VID"
                                lvwDecodeItem(j, 1) = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_MANUAL_VID) * 2 + GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_1_MANUAL_VID_LSB).ToString
                                lvwDecodeItem(j, 2) = DecodeRegisterValue("MeldaraB", MeldaraBRegisterList.MeldaraB.LOOP_1_MANUAL_VID.Name, lvwDecodeItem(j, 1))
                            Case "Loop 2 Manual VID"
                                lvwDecodeItem(j, 1) = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_MANUAL_VID) * 2 + GetRegisterValue(GlobalVariables.SelectedDeviceIndex, MeldaraBRegisterList.MeldaraB.LOOP_2_MANUAL_VID_LSB).ToString
                                lvwDecodeItem(j, 2) = DecodeRegisterValue("MeldaraB", MeldaraBRegisterList.MeldaraB.LOOP_2_MANUAL_VID.Name, lvwDecodeItem(j, 1))
                            Case Else 'If else no iScale of manual VID decode it normally
                                lvwDecodeItem(j, 1) = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, currentRegister)
                                lvwDecodeItem(j, 2) = DecodeRegister(currentRegister)
                        End Select
                        previousCatagory = currentCatagory
                        i += 1
                        j += 1
                    Loop
                Catch ex As Exception
                    MessageBox.Show("The register table is incomplete: " & ex.Message, "Register Decode", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End Try
        End Select

        ' j is the number of rows written, which is one past the last index, so it is reduced by
        ' one for the inclusive For loop below.
        DecoderNode = j
        j = j - 1

        lvwRegDecode.Items.Clear()
        ' Ordinary rows alternate by overall row index, and header rows are counted in that index.
        ' As a result, the shading of register rows can shift after each header.
        itemColor = {Color.White, Color.LightGray}
        For i = 0 To j
            item = lvwRegDecode.Items.Add(lvwDecodeItem(i, 0))
            item.SubItems.Add(lvwDecodeItem(i, 1))
            item.SubItems.Add(lvwDecodeItem(i, 2))
            ' An empty value marks a category header row, which is highlighted across all three
            ' columns.
            If lvwDecodeItem(i, 1) = "" Then
                item.SubItems(0).BackColor = Color.YellowGreen
                item.SubItems(1).BackColor = Color.YellowGreen
                item.SubItems(2).BackColor = Color.YellowGreen
            Else
                item.SubItems(0).BackColor = itemColor(i Mod 2)
                item.SubItems(1).BackColor = itemColor(i Mod 2)
                item.SubItems(2).BackColor = itemColor(i Mod 2)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes a header line and then rows 0 to DecoderNode − 1 of the buffer as comma-joined text.
    ''' Values are written as they are, without quoting.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim lineOfSeparatedValues As String
        Dim i As Integer

        Dim fsaveDialog As New SaveFileDialog()
        'Setup SaveFileDialog
        With fsaveDialog
            .DefaultExt = "csv"
            .Filter = "Comma Separated Values (*.csv)|*.csv|All Files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"

            ' Suggests the folder and name of the stored register-map path, when one is set.
            If recentlyLoadedRegMap <> "" Then .InitialDirectory = IO.Path.GetDirectoryName(recentlyLoadedRegMap)
            If recentlyLoadedRegMap <> "" Then .FileName = IO.Path.GetFileName(recentlyLoadedRegMap)
        End With

        If fsaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim sw As StreamWriter
            ' The StreamWriter creates or overwrites the chosen file. Overwrite confirmation comes
            ' from OverwritePrompt above.
            sw = New StreamWriter(fsaveDialog.FileName)  ' use ".csv" as the ext

            Dim strHeader2 As String = "Register" & "," & "Register Value" & "," & "Register Decoded"
            sw.WriteLine(strHeader2)

            For i = 0 To DecoderNode - 1
                lineOfSeparatedValues = lvwDecodeItem(i, 0) & "," & lvwDecodeItem(i, 1) & "," & lvwDecodeItem(i, 2)
                sw.WriteLine(lineOfSeparatedValues)
            Next
            sw.Close()  'stream writers need to be closed
        End If

        fsaveDialog.Dispose()
        fsaveDialog = Nothing
    End Sub

    ''' <summary>
    ''' Copies the buffer's first three columns into a separate array and writes it in one block to
    ''' a new Excel workbook through COM interop.
    ''' </summary>
    Private Sub btnExportToXLS_Click(sender As System.Object, e As System.EventArgs) Handles btnExportToXLS.Click
        Dim i As Integer
        Dim fsaveDialog As New SaveFileDialog()
        Dim lineOfSeparatedValues(500, 2) As String
        Dim lineNum As Integer = 0
        Dim j As Integer = 0
        Dim k As Integer = 0
        ' Length / 4 is the buffer's row count, 501, because lvwDecodeItem has 4 columns. Only
        ' columns 0 to 2 are copied.
        For i = 0 To lvwDecodeItem.Length / 4 - 1
            For j = 0 To 2

                lineOfSeparatedValues(i, j) = lvwDecodeItem(i, j)
            Next
        Next

        'Setup SaveFileDialog
        With fsaveDialog
            .DefaultExt = "xlsx"
            .Filter = "xlsx files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
        End With

        If fsaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim iRowOffset As Integer = 0
            Dim xlApp As Microsoft.Office.Interop.Excel.Application

            ' Starts a hidden Excel instance. The end of this block quits it.
            xlApp = New Microsoft.Office.Interop.Excel.Application()
            xlApp.Visible = False

            Dim xlBook As Microsoft.Office.Interop.Excel.Workbook
            Dim xlSheet As Microsoft.Office.Interop.Excel.Worksheet
            xlBook = xlApp.Workbooks.Add
            xlSheet = xlBook.ActiveSheet

            Dim xlTmpSheet As Microsoft.Office.Interop.Excel.Worksheet
            ' Sheets.Add with a sheet argument inserts the new sheet before that sheet, so the
            ' summary sheet comes first in the workbook.
            xlTmpSheet = xlBook.Sheets.Add(xlSheet)

            'Write Header to summary page
            xlTmpSheet.Range("A1").Value = "Register"
            xlTmpSheet.Range("B1").Value = "Register Value"
            xlTmpSheet.Range("C1").Value = "Decoded Meaning"
            'Bold Header
            xlTmpSheet.Range("A1").Font.Bold = True
            xlTmpSheet.Range("B1").Font.Bold = True
            xlTmpSheet.Range("C1").Font.Bold = True

            ' Assigns the whole 2D array to a 500-row by 3-column range starting under the header
            ' in one call. This avoids writing cell by cell.
            xlTmpSheet.Range("A2").Resize(500, 3).Value = lineOfSeparatedValues

            xlBook.SaveAs(fsaveDialog.FileName)

            ' Drops the COM references before Quit and then forces a collection. This lets the
            ' runtime release its Excel objects so the Excel process can exit.
            xlTmpSheet = Nothing
            xlSheet = Nothing
            xlBook = Nothing
            xlApp.Quit()

            xlApp = Nothing
            GC.Collect()
            fsaveDialog.Dispose()
            fsaveDialog = Nothing
        End If
    End Sub

End Class
