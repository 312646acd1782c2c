''' <summary>
''' Fills a three-column list view (register, value, decoded meaning) from the KatahdinDesignerReg
''' table and can export the same rows to an Excel workbook. The constructor builds the view through
''' UpdateRegisterSummary, which stores every row in the shared lvwDecodeItem array. The export
''' handler then copies rows from that array, not from the list view, so what it writes is whatever
''' UpdateRegisterSummary last stored there.
''' </summary>
Public Class KatahdinRegMapDecoder
    'Object declaration
    Public lvwDecode As ListView
    'Variable declaration
    Dim lvwDecodeItem(500, 3) As String
    ''' <summary>
    ''' Each row's column 1 is its category, column 2 its display name, and columns 3 to 6 go to
    ''' SetRegister, with column 4 first parsed by Hex2Int.
    ''' </summary>
    Dim reg(500, 7) As String
    Dim currentRegister As stRegisterList
    Dim currentCatagory As String = ""
    ''' <summary>
    ''' Starting empty means the first row with a non-empty category gets a header row above it.
    ''' </summary>
    Dim previousCatagory As String = ""
    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        '   Initialize Katahdin Registers'
        UpdateRegisterSummary()

    End Sub
    Private Sub UpdateRegisterSummary()
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim arrReg As Integer
        Dim lvwRegItem As ListViewItem
        Dim background As Color()
        Dim color As Color
        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)
        i = 0
        j = 0
        reg = KatahdinDesignerReg

        Try
            ' Dividing by 8 gives the row count only while the table keeps eight columns per row,
            ' for example 501 rows times 8 gives 4008 elements, and 4008 / 8 is 501.
            While i < reg.Length / 8
                currentCatagory = reg(i, 1)
                ' A category change writes a header row with empty value and meaning columns, and
                ' advances j so the register row lands below it.
                If currentCatagory <> previousCatagory Then
                    lvwDecodeItem(j, 0) = reg(i, 1)
                    lvwDecodeItem(j, 1) = ""
                    lvwDecodeItem(j, 2) = ""
                    j += 1
                End If
                currentRegister = SetRegister(reg(i, 3), Hex2Int(reg(i, 4)), reg(i, 5), reg(i, 6))
                lvwDecodeItem(j, 0) = reg(i, 2)
                Select Case reg(i, 2)
                    Case "Loop 1 Iscale"
                        ' The two bytes are combined into one number, for example MSB 2 and LSB 5
                        ' give 2 * 256 + 5 = 517, which is then decoded against the MSB register's
                        ' address.
                        lvwDecodeItem(j, 1) = (GetRegisterValue(SelectedDeviceIndex, Katahdin.LOOP_1_ISCALE_MSB) * 256) + GetRegisterValue(SelectedDeviceIndex, Katahdin.LOOP_1_ISCALE_LSB).ToString
                        lvwDecodeItem(j, 2) = DecodeRegisterValue("Katahdin", Katahdin.LOOP_1_ISCALE_MSB.Address, lvwDecodeItem(j, 1))
                    Case "Loop 1 Manual VID"
                        ' The main VID field is doubled and the LSB bit added, for example 100 and
                        ' 1 give 201.
                        lvwDecodeItem(j, 1) = (GetRegisterValue(SelectedDeviceIndex, Katahdin.LOOP_1_MANUAL_VID) * 2) + GetRegisterValue(SelectedDeviceIndex, Katahdin.LOOP_1_MANUAL_VID_LSB).ToString
                        lvwDecodeItem(j, 2) = DecodeRegisterValue("Katahdin", Katahdin.LOOP_1_MANUAL_VID.Address, lvwDecodeItem(j, 1))
                    Case Else
                        lvwDecodeItem(j, 1) = GetRegisterValue(SelectedDeviceIndex, currentRegister)
                        lvwDecodeItem(j, 2) = DecodeRegister(currentRegister)
                End Select

                previousCatagory = currentCatagory
                i = i + 1
                j = j + 1
            End While
        Catch ex As Exception
            ' Rows filled before the exception are still shown below, because the display loop
            ' runs after the Try block.
            MessageBox.Show("Register decode stopped early: " & ex.Message, "Register Map", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        ' j ends one past the last row written, so stepping back makes the loop below cover only
        ' filled rows.
        j = j - 1

        lvwRegDecode.Items.Clear()
        background = {Color.White, Color.LightGray}

        For arrReg = 0 To j
            lvwRegItem = lvwRegDecode.Items.Add(lvwDecodeItem(arrReg, 0))
            lvwRegItem.SubItems.Add(lvwDecodeItem(arrReg, 1))
            lvwRegItem.SubItems.Add(lvwDecodeItem(arrReg, 2))

            ' Header rows are recognised by their empty value column and coloured yellow-green to
            ' stand apart from the striped register rows.
            If lvwDecodeItem(arrReg, 1) = "" Then
                lvwRegItem.SubItems(0).BackColor = Color.YellowGreen
                lvwRegItem.SubItems(1).BackColor = Color.YellowGreen
                lvwRegItem.SubItems(2).BackColor = Color.YellowGreen

            Else
                ' The stripe colour alternates on the array index, so header rows also count
                ' toward the white and grey pattern.
                color = background(arrReg Mod 2)
                lvwRegItem.SubItems(0).BackColor = color
                lvwRegItem.SubItems(1).BackColor = color
                lvwRegItem.SubItems(2).BackColor = color
            End If
        Next
    End Sub

    Private Sub btnExportToXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportToXLS.Click
        Dim xlApp As Microsoft.Office.Interop.Excel.Application
        Dim xlWb As Microsoft.Office.Interop.Excel.Workbook
        Dim xlWh As Microsoft.Office.Interop.Excel.Worksheet 'Excel work sheet
        Dim xlSheets As Microsoft.Office.Interop.Excel.Sheets
        Dim xlCells As Microsoft.Office.Interop.Excel.Range
        Dim xlSaveFileDialog As SaveFileDialog
        Dim paarr(500, 2) As String
        Dim arrReg As Integer = 0
        Dim arrPg As Integer = 0
        Dim element As Integer = 0
        Dim i As Double
        Dim j As Integer
        Dim k As Integer

        xlSaveFileDialog = New SaveFileDialog()
        ' Length / 4 is the row count of the four-column array; only the first three columns are
        ' copied.
        For i = 0 To lvwDecodeItem.Length / 4 - 1
            For j = 0 To 2
                paarr(i, j) = lvwDecodeItem(i, j)
            Next
        Next

        With xlSaveFileDialog
            .DefaultExt = "xlsx"
            .Filter = "xlsx files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
        End With

        If xlSaveFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            k = 0

            xlApp = New Microsoft.Office.Interop.Excel.Application
            Try
                xlApp.Visible = False
                xlWb = xlApp.Workbooks.Add()
                xlWh = xlWb.ActiveSheet()
                xlSheets = xlWb.Sheets
                ' The new sheet is inserted before the active one, and all output goes to it.
                xlWh = xlSheets.Add(xlWh)

                xlWh.Range("A1").Value = "Register"
                xlWh.Range("B1").Value = "Register Value"
                xlWh.Range("C1").Value = "Decoded Meaning"
                xlWh.Range("A1").Font.Bold = True
                xlWh.Range("B1").Font.Bold = True
                xlWh.Range("C1").Font.Bold = True
                ' The whole array is written in one assignment starting at A2, and empty entries
                ' become blank cells.
                xlWh.Range("A2").Resize(500, 3).Value = paarr

                xlWb.SaveAs(xlSaveFileDialog.FileName)
            Finally
                ' Release object references.
                xlWh = Nothing
                xlWb = Nothing
                ' Quitting inside Finally closes Excel even when the save fails, and the forced
                ' collection lets the released COM references be freed.
                xlApp.Quit()
                xlApp = Nothing
                GC.Collect()
                xlSaveFileDialog.Dispose()
                xlSaveFileDialog = Nothing
            End Try
        End If

    End Sub
End Class
