''' <summary>
''' Builds a grouped, decoded summary of the selected device's registers and can save it as an Excel
''' workbook. The constructor fills the list view once through UpdateRegisterSummary. That routine
''' picks a register table by the board's customer, reads and decodes each register, and stores the
''' rows in lvwDecodeItem. The export handler copies lvwDecodeItem rather than reading the device
''' again. A row whose value column is empty is a category header.
''' </summary>
Public Class SalemRegMapDecoder
    Public lvwDecode As ListView
    ''' <summary>
    ''' Each row holds a name, a raw value and decoded text, up to 501 rows including headers; a
    ''' longer table throws inside the Try and is caught.
    ''' </summary>
    Private lvwDecodeItem(500, 3) As String
    ''' <summary>
    ''' Each table row has eight columns: column 1 is the category, column 2 the display name, and
    ''' columns 3 to 6 go to SetRegister.
    ''' </summary>
    Private reg(500, 7) As String
    Private currentRegister As stRegisterList
    Private currentCatagory As String = ""
    ''' <summary>
    ''' Kept as a field, so it keeps the last category between calls.
    ''' </summary>
    Private previousCatagory As String = ""

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        UpdateRegisterSummary()

    End Sub

    Private Sub UpdateRegisterSummary()
        Dim iRow As Integer = 0
        Dim x As Integer = 0
        Dim lvi As ListViewItem
        Dim colorbutton() As Color = New Color() {Color.White, Color.LightGray}

        ' Clears rows left from an earlier fill so that a shorter list leaves no stale rows for
        ' the export.
        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)

        If GlobalVariables.Board.Customer = "BRIVERIA" Then
            reg = SalemRegisterBriveria.SalemBriveriaReg
        Else
            reg = SalemRegisterDesigner.SalemDesignerReg
        End If
        ' Any exception ends the loop with a message, and the rows filled before it are still
        ' listed.
        Try
            ' Length counts every cell, so dividing by the eight columns gives the row count; for
            ' example, 320 cells give 40 rows.
            While iRow < reg.Length / 8
                currentCatagory = reg(iRow, 1)
                ' A header row is added whenever the category differs from the previous row's, so
                ' a category split across the table gets more than one header.
                If currentCatagory <> previousCatagory Then
                    lvwDecodeItem(x, 0) = reg(iRow, 1)
                    lvwDecodeItem(x, 1) = ""
                    lvwDecodeItem(x, 2) = ""
                    x += 1
                End If
                currentRegister = SetRegister(reg(iRow, 3), reg(iRow, 4), reg(iRow, 5), reg(iRow, 6))
                lvwDecodeItem(x, 0) = reg(iRow, 2)
                Select Case reg(iRow, 2)
                    Case "Loop 1 Iscale"
                        ' Joins the two bytes as MSB*256 + LSB; MSB 2 and LSB 5 give 517, which is
                        ' stored as text.
                        lvwDecodeItem(x, 1) = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_ISCALE_MSB) * 256 + GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_ISCALE_LSB).ToString()
                        lvwDecodeItem(x, 2) = DecodeRegisterValue("Salem", SalemRegisterList.Salem.LOOP_1_ISCALE_MSB.Address, lvwDecodeItem(x, 1), Nothing)
                    Case "Loop 2 Iscale"
                        lvwDecodeItem(x, 1) = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_ISCALE_MSB) * 256 + GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_ISCALE_LSB).ToString()
                        lvwDecodeItem(x, 2) = DecodeRegisterValue("Salem", SalemRegisterList.Salem.LOOP_2_ISCALE_MSB.Address, lvwDecodeItem(x, 1), Nothing)
                    Case "Loop 1 Manual VID"
                        ' The main register value is doubled and the LSB register is added; 100
                        ' and 1 give 201.
                        lvwDecodeItem(x, 1) = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_MANUAL_VID) * 2 + GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_1_MANUAL_VID_LSB).ToString()
                        lvwDecodeItem(x, 2) = DecodeRegisterValue("Salem", SalemRegisterList.Salem.LOOP_1_MANUAL_VID.Address, lvwDecodeItem(x, 1), Nothing)
                    Case "Loop 2 Manual VID"
                        lvwDecodeItem(x, 1) = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_MANUAL_VID) * 2 + GetRegisterValue(GlobalVariables.SelectedDeviceIndex, SalemRegisterList.Salem.LOOP_2_MANUAL_VID_LSB).ToString()
                        lvwDecodeItem(x, 2) = DecodeRegisterValue("Salem", SalemRegisterList.Salem.LOOP_2_MANUAL_VID.Address, lvwDecodeItem(x, 1), Nothing)
                    Case Else
                        ' Every other row uses the register built by SetRegister from that row's
                        ' columns 3 to 6.
                        lvwDecodeItem(x, 1) = GetRegisterValue(GlobalVariables.SelectedDeviceIndex, currentRegister)
                        lvwDecodeItem(x, 2) = DecodeRegister(currentRegister)
                End Select
                previousCatagory = currentCatagory
                iRow += 1
                x += 1
            End While
        Catch ex As Exception
            MessageBox.Show("Register list is incomplete: " & ex.Message)
        End Try
        ' After the loop, x is one past the last filled row, so it is stepped back to make the For
        ' loop inclusive.
        x -= 1
        lvwRegDecode.Items.Clear()
        For iRow = 0 To x
            lvi = lvwRegDecode.Items.Add(lvwDecodeItem(iRow, 0))
            lvi.SubItems.Add(lvwDecodeItem(iRow, 1))
            lvi.SubItems.Add(lvwDecodeItem(iRow, 2))
            ' Header rows are marked in YellowGreen. The white and gray banding follows iRow, so
            ' header rows also shift the alternation.
            If lvwDecodeItem(iRow, 1) = "" Then
                lvi.SubItems(0).BackColor = Color.YellowGreen
                lvi.SubItems(1).BackColor = Color.YellowGreen
                lvi.SubItems(2).BackColor = Color.YellowGreen
            Else
                lvi.SubItems(0).BackColor = colorbutton(iRow Mod 2)
                lvi.SubItems(1).BackColor = colorbutton(iRow Mod 2)
                lvi.SubItems(2).BackColor = colorbutton(iRow Mod 2)
            End If
        Next iRow
    End Sub

    Private Sub btnExportToXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportToXLS.Click
        Dim xlsSave As New SaveFileDialog
        Dim dataSave(500, 2) As String
        Dim row As Integer = 0
        Dim col As Integer = 0
        Dim col2 As Integer = 0
        ' Length/4 gives the 501 rows, and only the first three columns are copied.
        For row = 0 To lvwDecodeItem.Length / 4 - 1
            For col = 0 To 2
                dataSave(row, col) = lvwDecodeItem(row, col)
            Next col
        Next row
        With xlsSave
            .DefaultExt = "xlsx"
            .Filter = "xlsx files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
        End With
        If xlsSave.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim hr As Integer = 0
            Dim xlObj As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.Application()
            Dim xlBook As Microsoft.Office.Interop.Excel.Workbook
            Dim xlSht As Microsoft.Office.Interop.Excel.Worksheet
            Dim xlSht2 As Microsoft.Office.Interop.Excel.Worksheet
            xlObj.Visible = False
            xlBook = xlObj.Workbooks.Add
            xlSht = xlBook.ActiveSheet
            ' Sheets.Add with xlSht inserts the new sheet before the active one, and all data goes
            ' to that new sheet.
            xlSht2 = xlBook.Sheets.Add(xlSht)

            'Header
            xlSht2.Range("A1").Value = "Register"
            xlSht2.Range("B1").Value = "Register Value"
            xlSht2.Range("C1").Value = "Decoded Meaning"
            xlSht2.Range("A1").Font.Bold = True
            xlSht2.Range("B1").Font.Bold = True
            xlSht2.Range("C1").Font.Bold = True
            'data 

            xlSht2.Range("A2").Resize(500, 3).Value = dataSave
            xlBook.SaveAs(xlsSave.FileName)
            xlSht2 = Nothing
            xlSht = Nothing
            xlBook = Nothing
            ' Excel is quit and the COM references are dropped, and then GC.Collect runs so the
            ' hidden Excel process can exit.
            xlObj.Quit()
            xlObj = Nothing
            GC.Collect()
            xlsSave.Dispose()
            xlsSave = Nothing
        End If
    End Sub

End Class
