Imports Microsoft.Office.Interop

''' <summary>
''' The read buttons, the summary and status refresh, the basic/all switch, the offline status
''' decode and Save/Load Config of the PMBus loop panel.
''' </summary>
Partial Public Class PMBusLoopUC
    Inherits System.Windows.Forms.UserControl

    ''' <summary>Toggles continuous update of the selected loop; Timer1_Tick does the reading.</summary>
    Private Sub btnContinuous_Click(sender As Object, e As EventArgs) Handles btnContinuous.Click
        ResetMainformMessage()
        If btnContinuous.BackColor = Color.Orange Then
            MainForm.EnableReadPMBus = False
            MainForm.EnableLoopReadPMBus(SelectedLoopIndex) = False
            btnContinuous.Text = "Continuous Update"
            btnContinuous.BackColor = Color.White
            btnReadOnce.Enabled = True
        Else
            MainForm.EnableReadPMBus = True
            MainForm.EnableLoopReadPMBus(SelectedLoopIndex) = True
            btnContinuous.Text = "Stop Updating"
            btnContinuous.BackColor = Color.Orange
            btnReadOnce.Enabled = False
        End If
    End Sub

    Private Sub btnReadOnce_Click(sender As Object, e As EventArgs) Handles btnReadOnce.Click
        ResetMainformMessage()
        ReadPMBusCommand(SelectedDeviceIndex, SelectedLoopIndex)
        RefreshSummary()
        RefreshStatus()
    End Sub

    ''' <summary>
    ''' Reads the selected loop first when continuous update is on, then fills the Value column
    ''' from its read buffer: each command decoded by PMBusDecode, and each status row under
    ''' SMBALERT_MASK with its mask byte in hex.
    ''' </summary>
    Private Sub RefreshSummary()
        If MainForm.EnableReadPMBus Then ReadPMBusCommand(SelectedDeviceIndex, SelectedLoopIndex)
        SetPMBusList(SelectedDeviceIndex, SelectedLoopIndex)
        Dim commandIndex As Integer = -1
        Dim maskIndex As Integer = 0
        For Each row As ListViewItem In lvwSummary.Items
            If row.Text = "" Then
                If commandIndex >= 0 Then
                    row.SubItems(2).Text = Hex(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(commandIndex, maskIndex * 3 + 2)).PadLeft(2, "0")
                End If
                maskIndex += 1
            Else
                commandIndex = FindPMBusCommand(row.SubItems(1).Text)
                maskIndex = 0
                If commandIndex >= 0 AndAlso row.SubItems(1).Text <> "SMBALERT_MASK" Then
                    row.SubItems(2).Text = CommandValueText(commandIndex)
                End If
            End If
        Next
    End Sub

    ''' <summary>Position of the named command in the loop's command table, or -1.</summary>
    Private Function FindPMBusCommand(ByVal name As String) As Integer
        For i As Integer = 0 To NoPMBusCommand - 1
            If pmbusCommandSet(i).Command = name Then Return i
        Next
        Return -1
    End Function

    ''' <summary>
    ''' The cached bytes of a command decoded to text: "B" commands carry their byte count in
    ''' rawData(0) and their data from buffer column 2, the others their data from column 1.
    ''' </summary>
    Private Function CommandValueText(ByVal commandIndex As Integer) As String
        Dim command As GlobalVariables.stPMBusCommand = pmbusCommandSet(commandIndex)
        Dim rawData As Byte() = New Byte(6) {}
        For j As Integer = 0 To command.NumberOfBytes - 1
            If command.Type = "B" Then
                rawData(0) = command.NumberOfBytes
                rawData(j + 1) = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(commandIndex, j + 2)
            Else
                rawData(j) = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(commandIndex, j + 1)
            End If
        Next
        Return PMBusDecode(command.Code, rawData)
    End Function

    ''' <summary>Shows the status registers held in the selected loop's read buffer.</summary>
    Private Sub RefreshStatus()
        Dim names() As String = {"STATUS_WORD", "STATUS_VOUT", "STATUS_IOUT", "STATUS_INPUT", "STATUS_TEMPERATURE", "STATUS_CML", "STATUS_MFR_SPECIFIC"}
        Dim values(6) As Integer
        SetPMBusList(SelectedDeviceIndex, SelectedLoopIndex)
        For i As Integer = 0 To 6
            Dim index As Integer = FindPMBusCommand(names(i))
            If index >= 0 Then
                values(i) = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(index, 1)
                If i = 0 Then values(i) += Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(index, 2) * 256
            End If
        Next
        ShowStatus(values)
    End Sub

    ''' <summary>
    ''' Paints each status label red when its bit is set and black when not. values holds
    ''' STATUS_WORD, STATUS_VOUT, STATUS_IOUT, STATUS_INPUT, STATUS_TEMPERATURE, STATUS_CML and
    ''' STATUS_MFR_SPECIFIC, in that order.
    ''' </summary>
    Private Sub ShowStatus(ByVal values() As Integer)
        Dim groups As Label()() = {lblStatusWord, lblStatusVout, lblStatusIout, lblStatusInput, lblStatusTemp, lblStatusCML, lblStatusMFR}
        For g As Integer = 0 To 6
            For bit As Integer = 0 To If(g = 0, 15, 7)
                If groups(g)(bit) IsNot Nothing Then
                    If ((values(g) >> bit) And 1) = 1 Then groups(g)(bit).ForeColor = Color.Red Else groups(g)(bit).ForeColor = Color.Black
                End If
            Next
        Next
    End Sub

    ''' <summary>Decodes status values typed in by hand, as when no device is connected.</summary>
    Private Sub btnOfflineStatusDecode_Click(sender As Object, e As EventArgs)
        Dim entry As String = InputBox("Enter STATUS_WORD, STATUS_VOUT, STATUS_IOUT, STATUS_INPUT, STATUS_TEMPERATURE, STATUS_CML and STATUS_MFR_SPECIFIC in hex, separated by spaces:", "Offline Status Decode")
        Dim parts() As String = entry.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        If parts.Length = 0 Then Exit Sub
        Dim values(6) As Integer
        For i As Integer = 0 To Math.Min(parts.Length, 7) - 1
            values(i) = Convert.ToInt32(parts(i), 16)
        Next
        ShowStatus(values)
    End Sub

    ''' <summary>Switches the Manhattan families between the basic and the full command list.</summary>
    Private Sub radBasicCommands_CheckedChanged(sender As Object, e As EventArgs)
        ShowBasicCommandOnly = radBasicCommands.Checked
        If ucPMBusCommand.btnSortCommand.Text = "A-Z" Then
            ucPMBusCommand.LoadPMBusCommandSorted(Device(SelectedDeviceIndex).Family)
        Else
            ucPMBusCommand.LoadPMBusCommand(Device(SelectedDeviceIndex).Family)
        End If
        PopulateCommand()
    End Sub

    Private Sub btnSaveConfig_Click(sender As Object, e As EventArgs) Handles btnSaveConfig.Click
        Dim dlgSaveFile As New SaveFileDialog()
        With dlgSaveFile
            .DefaultExt = "pmbs"
            .Filter = "PMBus config files (*.pmbs)|*.pmbs|xlsx files (*.xlsx)|*.xlsx"
            .FilterIndex = 1
            .Title = "Save Config"
        End With
        If dlgSaveFile.ShowDialog() = DialogResult.OK Then
            If dlgSaveFile.FileName.ToLower().EndsWith(".xlsx") Then
                SavePMBusConfigExcel(dlgSaveFile.FileName)
            Else
                SavePMBusConfigPMBS(dlgSaveFile.FileName)
            End If
        End If
    End Sub

    Private Sub btnLoadConfig_Click(sender As Object, e As EventArgs) Handles btnLoadConfig.Click
        Dim dlgLoadFile As New OpenFileDialog()
        With dlgLoadFile
            .DefaultExt = "pmbs"
            .Filter = "PMBus config files (*.pmbs)|*.pmbs|All files (*.*)|*.*"
            .FilterIndex = 1
            .Title = "Load Config"
        End With
        If dlgLoadFile.ShowDialog() = DialogResult.OK Then
            LoadPMBusConfigPMBS(dlgLoadFile)
            RefreshSummary()
        End If
    End Sub

    ''' <summary>
    ''' Writes every loop's read buffer in the form LoadPMBusConfigPMBS reads: a PAGE line per loop,
    ''' then "code name data" per command, the data bytes in buffer order ("B" commands lead with
    ''' their byte count), and one SMBALERT_MASK line per status mask.
    ''' </summary>
    Public Sub SavePMBusConfigPMBS(ByVal fileName As String)
        SetSMBAlertMaskNumber(SelectedDeviceIndex)
        Using writer As New System.IO.StreamWriter(fileName)
            writer.WriteLine("SET " & Device(SelectedDeviceIndex).PartNumber)
            For loopNumber As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
                SetPMBusList(SelectedDeviceIndex, loopNumber)
                writer.WriteLine("00 PAGE " & Hex(loopNumber).PadLeft(2, "0"))
                For i As Integer = 0 To NoPMBusCommand - 1
                    Dim command As GlobalVariables.stPMBusCommand = pmbusCommandSet(i)
                    Dim line As String = Hex(command.Code).PadLeft(2, "0") & " " & command.Command & " "
                    If command.Command = "SMBALERT_MASK" Then
                        For j As Integer = 0 To NoSMBAlertMask - 1
                            writer.WriteLine(line & Hex(smbAlertMask(j)).PadLeft(2, "0") & Hex(Device(SelectedDeviceIndex).LoopNumber(loopNumber).PMBusReadBuffer(i, j * 3 + 2)).PadLeft(2, "0"))
                        Next
                    ElseIf command.Type = "B" Or (command.Type = "RW" And command.Code <> cmdPAGE) Then
                        Dim first As Integer = 1
                        If command.Type = "B" Then
                            line &= Hex(command.NumberOfBytes).PadLeft(2, "0")
                            first = 2
                        End If
                        For j As Integer = 0 To command.NumberOfBytes - 1
                            line &= Hex(Device(SelectedDeviceIndex).LoopNumber(loopNumber).PMBusReadBuffer(i, first + j)).PadLeft(2, "0")
                        Next
                        writer.WriteLine(line)
                    End If
                Next
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Writes one worksheet per loop, in loop order, in the columns PMBusConfigComparison reads:
    ''' code, command, data (hex, most significant byte first) and meaning, under a header row.
    ''' </summary>
    Public Sub SavePMBusConfigExcel(ByVal fileName As String)
        Dim statusNames() As String = {"STATUS_VOUT", "STATUS_IOUT", "STATUS_INPUT", "STATUS_TEMPERATURE", "STATUS_CML", "STATUS_MFR_SPECIFIC"}
        Dim xls As New Excel.Application
        Dim xlsBook As Excel.Workbook = xls.Workbooks.Add
        Dim lastLoop As Integer = Device(SelectedDeviceIndex).NumberOfLoops - 1
        SetSMBAlertMaskNumber(SelectedDeviceIndex)
        ' Each added sheet goes in front, so the loops are written last to first.
        For loopNumber As Integer = lastLoop To 0 Step -1
            Dim xlsSheet As Excel.Worksheet
            If loopNumber = lastLoop Then xlsSheet = xlsBook.ActiveSheet Else xlsSheet = xlsBook.Sheets.Add(xlsBook.Sheets(1))
            Dim rows As New List(Of String())
            rows.Add(New String() {"Code", "Command", "Data", "Meaning"})
            SetPMBusList(SelectedDeviceIndex, loopNumber)
            For i As Integer = 0 To NoPMBusCommand - 1
                Dim command As GlobalVariables.stPMBusCommand = pmbusCommandSet(i)
                If command.Type = "W" Then Continue For
                Dim code As String = Hex(command.Code).PadLeft(2, "0")
                If command.Command = "SMBALERT_MASK" Then
                    rows.Add(New String() {code, command.Command, "", ""})
                    For j As Integer = 0 To NoSMBAlertMask - 1
                        Dim mask As String = Hex(Device(SelectedDeviceIndex).LoopNumber(loopNumber).PMBusReadBuffer(i, j * 3 + 2)).PadLeft(2, "0")
                        rows.Add(New String() {"", statusNames(j), mask, mask})
                    Next
                Else
                    Dim data As String = ""
                    Dim rawData As Byte() = New Byte(6) {}
                    For j As Integer = 0 To command.NumberOfBytes - 1
                        If command.Type = "B" Then
                            rawData(0) = command.NumberOfBytes
                            rawData(j + 1) = Device(SelectedDeviceIndex).LoopNumber(loopNumber).PMBusReadBuffer(i, j + 2)
                            data = Hex(rawData(j + 1)).PadLeft(2, "0") & data
                        Else
                            rawData(j) = Device(SelectedDeviceIndex).LoopNumber(loopNumber).PMBusReadBuffer(i, j + 1)
                            data = Hex(rawData(j)).PadLeft(2, "0") & data
                        End If
                    Next
                    rows.Add(New String() {code, command.Command, data, PMBusDecode(command.Code, rawData)})
                End If
            Next
            For r As Integer = 0 To rows.Count - 1
                For c As Integer = 0 To 3
                    xlsSheet.Cells(r + 1, c + 1).Value = rows(r)(c)
                Next
            Next
        Next
        xlsBook.SaveAs(fileName)
        xlsBook.Close()
        xls.Quit()
    End Sub

End Class
