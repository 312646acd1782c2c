Imports Microsoft.Office.Interop

''' <summary>
''' Shows every register of the selected device, grouped by category, with its raw and decoded
''' value.
''' </summary>
Public Class ComancheRegMapDecoder
    Public lvwDecode As ListView
    Dim lvwDecodeItem(500, 3) As String
    Dim reg(500, 7) As String
    Dim currentRegister As stRegisterList
    Dim currentCatagory As String = ""
    Dim previousCatagory As String = ""

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        UpdateRegisterSummary()
    End Sub

    Private Sub UpdateRegisterSummary()

        ' Clears the array so every cell starts as Nothing before it is filled.
        Array.Clear(lvwDecodeItem, 0, lvwDecodeItem.Length)

        Dim j As Integer = 0
        Dim m As Integer = 0
        Dim vBColor As Color()

        ' Uses column 1 as the category, column 2 as the name, and columns 3 to 6 to build the
        ' register.
        reg = ComancheRegisterDesigner.ComancheDesignerReg

        'Determine start and end of list view array where information will be written 
        'to list view, this is allows for a seamless removal of registers in the Register Definitions.vb file.
        'j = counter to read in registers from ComancheDesignerReg
        'm = counter to start writting information in Array for list view window.
        Try

            ' Reads at most the first 275 rows of the designer table, stopping at its end or at the
            ' first row without a name. Any exception ends the loop early, is reported, and the
            ' rows already written are still shown.
            Do While j < 275
                If j > reg.GetUpperBound(0) OrElse String.IsNullOrEmpty(reg(j, 2)) Then Exit Do
                currentCatagory = reg(j, 1)

                'Group registers in catagories to create master array for list view.
                If currentCatagory <> previousCatagory Then
                    'Place catagory information in array.
                    lvwDecodeItem(m, 0) = reg(j, 1)
                    ' A category row keeps an empty value. The list view uses that empty value to
                    ' colour the row as a header.
                    lvwDecodeItem(m, 1) = ""
                    lvwDecodeItem(m, 2) = ""
                    m += 1
                End If

                'Set register object (currentRegister) retreiving register information from each file
                currentRegister = SetRegister(reg(j, 3), CStr(Hex2Int(reg(j, 4))), reg(j, 5), reg(j, 6))

                'Put register information into next available index in array.
                lvwDecodeItem(m, 0) = reg(j, 2)
                Select Case reg(j, 2)
                    Case "Loop 1 Iscale"
                        ' Joins the two bytes into one value as MSB * 256 + LSB. For example, MSB
                        ' 1 and LSB 44 give 300. The decode then uses the MSB address together
                        ' with that joined value.
                        lvwDecodeItem(m, 1) = GetRegisterValue(SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_1_ISCALE_MSB) * 256 + CDbl(GetRegisterValue(SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_1_ISCALE_LSB).ToString)
                        lvwDecodeItem(m, 2) = DecodeRegisterValue("Comanche", ComancheRegisterList.Comanche.LOOP_1_ISCALE_MSB.Address, lvwDecodeItem(m, 1), Nothing)
                    Case "Loop 2 Iscale"
                        lvwDecodeItem(m, 1) = GetRegisterValue(SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_2_ISCALE_MSB) * 256 + CDbl(GetRegisterValue(SelectedDeviceIndex, ComancheRegisterList.Comanche.LOOP_2_ISCALE_LSB).ToString)
                        lvwDecodeItem(m, 2) = DecodeRegisterValue("Comanche", ComancheRegisterList.Comanche.LOOP_2_ISCALE_MSB.Address, lvwDecodeItem(m, 1), Nothing)
                    Case Else
                        lvwDecodeItem(m, 1) = GetRegisterValue(SelectedDeviceIndex, currentRegister)
                        lvwDecodeItem(m, 2) = DecodeRegister(currentRegister)
                End Select
                ' A category header row is added only when the category changes. Registers of the
                ' same category must therefore be next to each other in the table.
                previousCatagory = currentCatagory
                j += 1
                m += 1
            Loop
        Catch ex As Exception
            MessageBox.Show("The register map could not be read completely; the list is incomplete." & Environment.NewLine & ex.Message, "Register Map", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try

        'Subtract one to get to index in lvwDecodeItem with a register inside.
        m = m - 1

        'Add master list of registers to list view
        lvwRegDecode.Items.Clear()
        vBColor = {Color.White, Color.LightGray}

        For j = 0 To m
            'lvwDecodeItem
            'j = row
            '0 = register
            '1 = value
            '2 = Decode
            Dim objListItem As ListViewItem = lvwRegDecode.Items.Add(lvwDecodeItem(j, 0))                                          'add register name to listview
            objListItem.SubItems.Add(lvwDecodeItem(j, 1))                                                                          'add register value to listview
            objListItem.SubItems.Add(lvwDecodeItem(j, 2))                                                                          'add register decode to listview 

            'if value is an empty string then highlight catagory - but only once.
            If lvwDecodeItem(j, 1) = "" Then
                objListItem.SubItems.Item(0).BackColor = Color.YellowGreen
                objListItem.SubItems.Item(1).BackColor = Color.YellowGreen
                objListItem.SubItems.Item(2).BackColor = Color.YellowGreen
            Else
                ' The stripe follows the row index, which counts category rows too. So the colours
                ' alternate across all rows, not only register rows.
                objListItem.SubItems.Item(0).BackColor = vBColor(j Mod 2)
                objListItem.SubItems.Item(1).BackColor = vBColor(j Mod 2)
                objListItem.SubItems.Item(2).BackColor = vBColor(j Mod 2)
            End If
        Next
    End Sub

    Private Sub btnExportToXLS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportToXLS.Click
        Dim oSFD As New SaveFileDialog
        Dim oApp As Excel.Application
        Dim oBook As Excel.Workbook
        Dim oSheet As Excel.Worksheet
        Dim aryFixLvw(500, 2) As String
        Dim i As Integer = 0
        Dim k As Integer = 0
        Dim m As Integer = 0

        'Convert listview to array
        For i = 0 To (lvwDecodeItem.Length() / 4) - 1
            ' Only columns 0 to 2 are copied, for all 501 rows (2004 cells / 4). Unused rows stay
            ' Nothing, so they export as blank cells.
            For k = 0 To 2
                aryFixLvw(i, k) = lvwDecodeItem(i, k)
            Next
        Next

        'Setup SaveFileDialogue 
        With oSFD
            .DefaultExt = "xlsx"
            .Filter = "xlsx files (*.xlsx)|*.xlsx|All files (*.*)|*.*"
            .FilterIndex = 1
            .OverwritePrompt = True
            .Title = "Save File"
        End With
        'Open SDF
        If oSFD.ShowDialog = Windows.Forms.DialogResult.OK Then
            m = 0

            'Create instance of Excel.exe and open Excel Workbook (File)
            oApp = New Excel.Application
            oApp.Visible = False
            oBook = oApp.Workbooks.Add
            oSheet = oBook.ActiveSheet
            ' Adds a new sheet in front of the active one, and the data is written to that new
            ' sheet.
            oSheet = oBook.Sheets.Add

            'Setup Rows and Columns
            oSheet.Range("A1").Value = "Register"
            oSheet.Range("B1").Value = "Register Value"
            oSheet.Range("C1").Value = "Decoded Meaning"
            'Setup Fonts and Formats
            oSheet.Range("A1").Font.Bold = True
            oSheet.Range("B1").Font.Bold = True
            oSheet.Range("C1").Font.Bold = True

            'Input data
            oSheet.Range("A2").Resize(500, 3).Value = aryFixLvw

            'Save File
            oBook.SaveAs(oSFD.FileName)

            'Release resources
            oSheet = Nothing
            oBook = Nothing

            'Quite and release Excel application
            oApp.Quit()
            oApp = Nothing
            ' Forces a collection after the references are dropped, so the COM wrappers are
            ' released and Excel can exit.
            GC.Collect()
            oSFD.Dispose()
            oSFD = Nothing
        End If
    End Sub
End Class
