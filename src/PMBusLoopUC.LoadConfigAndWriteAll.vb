' Moves PMBus configuration between a text file, per-loop read buffers and the device.
' LoadPMBusConfigPMBS parses a file of hex command lines, switching the current loop on each PAGE
' line. It stores every value in the loop's PMBusReadBuffer and also, as two-digit hex text, in
' the device Buffer at an address that depends on the device family. btnWirteAllPMBus_Click reads
' those same PMBusReadBuffer columns back, packs one group of write records per loop into
' MrwCmdBuffer and sends it with ExeMultipleReadWrite. Both call SetPMBusList for a loop before
' indexing pmbusCommandSet, and both use the same column layout.
Imports System.Windows.Forms.DataVisualization.Charting
Imports ElviNex.UTF
Imports System.IO

Partial Public Class PMBusLoopUC
    Inherits UserControl

    ''' <summary>
    ''' Number of pmbusCommandSet entries the write loop visits; the entry index also selects the
    ''' row of each loop's PMBusReadBuffer.
    ''' </summary>
    Dim NoPMBusCommand As Integer
    Dim pmbusCommandSet() As GlobalVariables.stPMBusCommand

    ''' <summary>
    ''' Reads the chosen file line by line into the current loop's buffers, starting at loop 0 until
    ''' a PAGE line changes it.
    ''' </summary>
    Private Sub LoadPMBusConfigPMBS(fileDialog As OpenFileDialog)
        ' The reader is opened before the Try, and the Finally closes it whether parsing ends
        ' normally or by an exception.
        Dim inputReader As New System.IO.StreamReader(fileDialog.FileName)
        Dim lineRead As String = ""
        Dim line As String = ""
        Dim tempLineA As String
        Dim tempLineB As String
        Dim loopNumber As Integer = 0
        Dim writeIndex As Integer = 0

        SetPMBusList(SelectedDeviceIndex, loopNumber)
        Try
            While Not (inputReader.EndOfStream)
                Dim tempPMBusCommand As New stPMBusCommand
                lineRead = inputReader.ReadLine()
                line = lineRead
                ' The first token is the command code as hex text. A line with no space makes
                ' IndexOf return -1 and Substring throw, which ends the whole load through the
                ' Catch; values stored from earlier lines stay.
                tempPMBusCommand.Command = line.Substring(0, line.IndexOf(" "))
                line = line.Substring(line.IndexOf(" ") + 1)
                If (tempPMBusCommand.Command = "SET") Then
                    Continue While
                ElseIf (isHex(tempPMBusCommand.Command) = False) Then
                    Continue While
                Else
                    ' tempLineA holds the second token and tempLineB everything after it, which is
                    ' the hex data used below.
                    tempLineA = line.Substring(0, line.IndexOf(" "))
                    line = line.Substring(line.IndexOf(" ") + 1)
                    tempLineB = line
                    ' Found before the branch, this index is the PMBusReadBuffer row for both the
                    ' alert mask case and the general case.
                    Dim indexOfCommand As Integer = Array.FindIndex(pmbusCommandSet, AddressOf tempPMBusCommand.FindByCommand)
                    ' PAGE matches the text "00" and needs exactly two hex digits. On a device
                    ' with 2 loops, "01" selects loop 1 and "02" throws.
                    If tempPMBusCommand.Command = Convert.ToString(&H0, 16).PadLeft(2, "0") Then  ' Page
                        If tempLineB.Length <> 2 Then
                            Throw New InvalidDataException("PAGE setting is the incorrect length." & vbCrLf & _
                                                            "Value = " & tempLineB)
                        End If
                        Dim pageNumber As Integer = Convert.ToInt32(tempLineB, 16)
                        If pageNumber >= Device(SelectedDeviceIndex).NumberOfLoops Then
                            Throw New InvalidDataException("PAGE setting is set higher than available loops for this device." & vbCrLf & _
                                                           "Value = " & tempLineB)
                        Else
                            loopNumber = pageNumber
                            SetPMBusList(SelectedDeviceIndex, loopNumber)
                        End If
                    ElseIf tempPMBusCommand.Command = Convert.ToString(&H1B, 16).ToUpper Then   'SMB_ALERT_MASK
                        Dim tempSmbAlertMask As New stSmbAlertMask
                        Dim tempStringA As String = tempLineB.Substring(0, 2)
                        tempSmbAlertMask.Command = Convert.ToInt32(tempStringA, 16)
                        Dim smbAlertMaskIndex As Integer = Array.FindIndex(smbAlertMask, AddressOf tempSmbAlertMask.FindByCommand)
                        Dim value As Byte = Convert.ToInt32(tempLineB.Substring(2, 2), 16)
                        ' Column maskIndex*3+2 is the same column the write loop reads for mask j.
                        Device(SelectedDeviceIndex).LoopNumber(loopNumber).PMBusReadBuffer(indexOfCommand, smbAlertMaskIndex * 3 + 2) = value
                        Select Case Device(SelectedDeviceIndex).Family
                            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Rocky", "RockyR2"
                                ' Worked example: mask code 16 on loop 1 gives 2*1024+512+32 =
                                ' 2592, so the value goes to Buffer(2593).
                                writeIndex = (loopNumber + 1) * 1024 + 512 + (smbAlertMask(smbAlertMaskIndex) * 2)
                                Device(SelectedDeviceIndex).Buffer(writeIndex + 1) = Hex(value).PadLeft(2, "0")
                            Case "Manhattan", "ManhattanSVID"
                                ' Manhattan families take the address from a dictionary keyed by
                                ' the mask code instead of computing it.
                                writeIndex = UsbCommandModule.ManhattanStatusMaskAddressDict(smbAlertMask(smbAlertMaskIndex))
                                Device(SelectedDeviceIndex).Buffer(writeIndex) = Hex(value).PadLeft(2, "0")
                            Case "ManhattanSVIDR1"
                                writeIndex = UsbCommandModule.ManhattanSVIDR1StatusMaskAddressDict(smbAlertMask(smbAlertMaskIndex))
                                Device(SelectedDeviceIndex).Buffer(writeIndex) = Hex(value).PadLeft(2, "0")
                        End Select
                    Else
                        Dim tempStructPMBusCommand As stPMBusCommand = pmbusCommandSet(indexOfCommand)
                        ' Write-only commands carry no data, so only a placeholder is stored.
                        If tempStructPMBusCommand.Type = "W" Then    'no data to store
                            Device(SelectedDeviceIndex).LoopNumber(loopNumber).PMBusReadBuffer(indexOfCommand, 0) = 0 ' Just write zero, don't care
                        ElseIf tempStructPMBusCommand.Type = "B" Then
                            Device(SelectedDeviceIndex).LoopNumber(loopNumber).PMBusReadBuffer(indexOfCommand, 0) = 0 ' Just write zero, don't care
                            ' Block layout: column 0 unused, column 1 the byte count, data from
                            ' column 2, which is what the write loop reads back.
                            Device(SelectedDeviceIndex).LoopNumber(loopNumber).PMBusReadBuffer(indexOfCommand, 1) = CByte(tempStructPMBusCommand.NumberOfBytes)
                            For i As Integer = 0 To tempStructPMBusCommand.NumberOfBytes - 1
                                ' Offset (1+i)*2 skips the first hex pair of the data. For
                                ' "02ABCD" with 2 bytes, the values are AB then CD.
                                Dim value As Byte = Convert.ToInt32(tempLineB.Substring((1 + i) * 2, 2), 16)
                                Device(SelectedDeviceIndex).LoopNumber(loopNumber).PMBusReadBuffer(indexOfCommand, 2 + i) = value
                                Select Case Device(SelectedDeviceIndex).Family
                                    Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Rocky", "RockyR2"
                                        ' The base is the same for every i, so bytes land in file
                                        ' order. For loop 0 and code 0x20 the base is 1024+512+64
                                        ' = 1600, so the bytes go to 1600 and 1601.
                                        writeIndex = (loopNumber + 1) * 1024 + 512 + tempStructPMBusCommand.Code * 2
                                        Device(SelectedDeviceIndex).Buffer(writeIndex + i) = Hex(value).PadLeft(2, "0")
                                    Case "Manhattan", "ManhattanSVID"
                                        ' Codes missing from the dictionary update only the read
                                        ' buffer. Otherwise the order is reversed: with 2 bytes,
                                        ' the first goes to writeIndex+1 and the second to
                                        ' writeIndex.
                                        If UsbCommandModule.ManhattanAddressDict.ContainsKey(tempStructPMBusCommand.Code) Then
                                            writeIndex = UsbCommandModule.ManhattanAddressDict(tempStructPMBusCommand.Code)
                                            Device(SelectedDeviceIndex).Buffer(writeIndex + tempStructPMBusCommand.NumberOfBytes - 1 - i) = Hex(value).PadLeft(2, "0")
                                        End If
                                    Case "ManhattanSVIDR1"
                                        If UsbCommandModule.ManhattanSVIDR1AddressDict.ContainsKey(tempStructPMBusCommand.Code) Then
                                            writeIndex = UsbCommandModule.ManhattanSVIDR1AddressDict(tempStructPMBusCommand.Code)
                                            Device(SelectedDeviceIndex).Buffer(writeIndex + tempStructPMBusCommand.NumberOfBytes - 1 - i) = Hex(value).PadLeft(2, "0")
                                        End If
                                End Select

                            Next
                        ElseIf tempStructPMBusCommand.Type = "RW" Then
                            For i As Integer = 0 To tempStructPMBusCommand.NumberOfBytes - 1
                                ' Read/write data starts at the first hex pair and fills columns
                                ' from 1, with no count column.
                                Dim value As Byte = Convert.ToInt32(tempLineB.Substring(i * 2, 2), 16)
                                Device(SelectedDeviceIndex).LoopNumber(loopNumber).PMBusReadBuffer(indexOfCommand, 1 + i) = value
                                Select Case Device(SelectedDeviceIndex).Family
                                    Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Rocky", "RockyR2"
                                        writeIndex = (loopNumber + 1) * 1024 + 512 + tempStructPMBusCommand.Code * 2
                                        Device(SelectedDeviceIndex).Buffer(writeIndex + i) = Hex(value).PadLeft(2, "0")
                                    Case "Manhattan", "ManhattanSVID"
                                        If UsbCommandModule.ManhattanAddressDict.ContainsKey(tempStructPMBusCommand.Code) Then
                                            writeIndex = UsbCommandModule.ManhattanAddressDict(tempStructPMBusCommand.Code)
                                            Device(SelectedDeviceIndex).Buffer(writeIndex + tempStructPMBusCommand.NumberOfBytes - 1 - i) = Hex(value).PadLeft(2, "0")
                                        End If
                                    Case "ManhattanSVIDR1"
                                        If UsbCommandModule.ManhattanSVIDR1AddressDict.ContainsKey(tempStructPMBusCommand.Code) Then
                                            writeIndex = UsbCommandModule.ManhattanSVIDR1AddressDict(tempStructPMBusCommand.Code)
                                            Device(SelectedDeviceIndex).Buffer(writeIndex + tempStructPMBusCommand.NumberOfBytes - 1 - i) = Hex(value).PadLeft(2, "0")
                                        End If
                                End Select

                            Next
                        End If
                    End If
                End If
            End While
        Catch ex As Exception
            ' Any exception shows its message titled with the file name, and parsing stops at that
            ' line.
            MsgBox(ex.Message, MsgBoxStyle.Critical, fileDialog.SafeFileName & " could not be loaded")

        Finally
            inputReader.Close()
        End Try
        ' This check runs whether or not the load succeeded; a loop whose PMBusOK equals 2
        ' switches the status bar to offline mode.
        Dim pmbusLoaded As Boolean = False
        For i As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
            If Device(SelectedDeviceIndex).LoopNumber(i).PMBusOK = 2 Then
                pmbusLoaded = True
                Exit For
            End If
        Next
        If pmbusLoaded Then
            MainForm.tssMode.Text = "Offline Mode"
            MainForm.tssMode.BackColor = Color.Yellow
            OnlineMode = False
        End If
    End Sub

    ''' <summary>
    ''' Sends every stored writable PMBus value to the device, one group transfer per loop, then
    ''' reports which loops failed.
    ''' </summary>
    Private Sub btnWirteAllPMBus_Click(sender As Object, e As EventArgs) Handles btnWirteAllPMBus.Click
        Dim tempPMBusCommand As stPMBusCommand

        SetSMBAlertMaskNumber(SelectedDeviceIndex)
        MainForm.tssMessage.Text = ""
        MainForm.tssMessage.BackColor = Color.Orange

        ' Every entry starts True, so only loops whose transfer returns nonzero are reported.
        Dim loopWriteResult As Boolean()
        ReDim loopWriteResult(Device(SelectedDeviceIndex).NumberOfLoops - 1)
        For i As Integer = 0 To loopWriteResult.Count - 1
            loopWriteResult(i) = True
        Next

        For loopNumber As Integer = 0 To Device(SelectedDeviceIndex).NumberOfLoops - 1
            ' Records start at index 1 because byte 0 receives the record count once the loop's
            ' records are built.
            MrwBufferIndex = 1
            SetPMBusList(SelectedDeviceIndex, loopNumber)
            ''''''  Find PMBus address of the loop ''''''
            Dim pmbusAddress As Byte = Device(SelectedDeviceIndex).LoopNumber(loopNumber).PMBusAddress * 2
            For i As Integer = 0 To NoPMBusCommand - 1
                tempPMBusCommand = pmbusCommandSet(i)
                ' Write-only commands are skipped, since the load stores no data for them.
                If tempPMBusCommand.Type = "W" Then
                    Continue For
                End If
                '''If SMBALERT_MASK, adds one command for each SMBALERT mask, otherwise, adds one command
                If tempPMBusCommand.Command = "SMBALERT_MASK" Then
                    ' One five-byte record per mask: address, length 3 (code, mask code, value),
                    ' code, mask code, and the value from column j*3+2.
                    For j As Integer = 0 To NoSMBAlertMask - 1  'if a command is 'SMBALERT_MASK', loop for how many SMBALERT masks are connected
                        MrwCmdBuffer(MrwBufferIndex) = pmbusAddress
                        MrwBufferIndex += 1
                        MrwCmdBuffer(MrwBufferIndex) = 3
                        MrwBufferIndex += 1
                        MrwCmdBuffer(MrwBufferIndex) = tempPMBusCommand.Code
                        MrwBufferIndex += 1
                        MrwCmdBuffer(MrwBufferIndex) = smbAlertMask(j)
                        MrwBufferIndex += 1
                        MrwCmdBuffer(MrwBufferIndex) = Device(SelectedDeviceIndex).LoopNumber(loopNumber).PMBusReadBuffer(i, j * 3 + 2)
                        MrwBufferIndex += 1

                        ' noGroupCommand counts the records and becomes byte 0 of the buffer.
                        noGroupCommand += 1
                    Next
                    Continue For
                End If
                Select Case tempPMBusCommand.Type
                    Case "B"
                        Select Case tempPMBusCommand.Code
                            ' Codes AD and AE produce no record.
                            Case &HAD, &HAE
                            Case Else
                                MrwCmdBuffer(MrwBufferIndex) = pmbusAddress
                                MrwBufferIndex += 1
                                ' The length covers the code, the count byte and the data. With 2
                                ' data bytes it is 4, giving the record address, 4, code, 2, d0,
                                ' d1.
                                MrwCmdBuffer(MrwBufferIndex) = tempPMBusCommand.NumberOfBytes + 2
                                MrwBufferIndex += 1
                                MrwCmdBuffer(MrwBufferIndex) = tempPMBusCommand.Code
                                MrwBufferIndex += 1
                                MrwCmdBuffer(MrwBufferIndex) = tempPMBusCommand.NumberOfBytes
                                MrwBufferIndex += 1
                                For j As Integer = 0 To tempPMBusCommand.NumberOfBytes - 1
                                    MrwCmdBuffer(MrwBufferIndex) = Device(SelectedDeviceIndex).LoopNumber(loopNumber).PMBusReadBuffer(i, 2 + j)
                                    MrwBufferIndex += 1
                                Next
                                noGroupCommand += 1
                        End Select

                    Case "RW"
                        MrwCmdBuffer(MrwBufferIndex) = pmbusAddress
                        MrwBufferIndex += 1
                        ' Read/write records have no count byte. For address 0x40 and 2 data
                        ' bytes, the record is 0x80, 3, code, d0, d1.
                        MrwCmdBuffer(MrwBufferIndex) = tempPMBusCommand.NumberOfBytes + 1
                        MrwBufferIndex += 1
                        MrwCmdBuffer(MrwBufferIndex) = tempPMBusCommand.Code
                        MrwBufferIndex += 1
                        ' PAGE is the loop's own page, as Save Config writes it, whatever the
                        ' loop's read buffer holds (a loop not read since Load Config holds 0).
                        For j As Integer = 0 To tempPMBusCommand.NumberOfBytes - 1
                            MrwCmdBuffer(MrwBufferIndex) = If(tempPMBusCommand.Code = cmdPAGE, loopNumber, Device(SelectedDeviceIndex).LoopNumber(loopNumber).PMBusReadBuffer(i, 1 + j))
                            MrwBufferIndex += 1
                        Next
                        noGroupCommand += 1
                    Case Else
                        '''''No command for read only user bytes in PMBus'''''
                End Select
            Next
            MrwCmdBuffer(0) = noGroupCommand    'First byte is the number of commands
            ' A result of 0 counts as success for this loop.
            Dim result As Integer = ExeMultipleReadWrite(0)
            If result = 0 Then
                loopWriteResult(loopNumber) = True
            Else
                loopWriteResult(loopNumber) = False
            End If
            ' noGroupCommand is a field that keeps accumulating, so it is cleared after each loop.
            ' The first loop relies on it already being zero.
            noGroupCommand = 0
        Next
        ' failedLoop starts as Nothing, which VB concatenation treats as empty. Two failed loops
        ' give "Writing for L1 L2 failed." when their LoopText values are L1 and L2.
        If loopWriteResult.Contains(False) Then
            Dim failedLoop As String
            For i As Integer = 0 To loopWriteResult.Count - 1
                If Not loopWriteResult(i) Then
                    failedLoop &= " " & Device(SelectedDeviceIndex).LoopNumber(i).LoopText
                End If
            Next
            MainForm.tssMessage.Text = "Writing for" & failedLoop & " failed."
            MainForm.tssMessage.ForeColor = Color.Red
            MainForm.tssMessage.BackColor = Color.White
        Else
            ' Online mode is set only when every loop succeeded; on failure OnlineMode keeps its
            ' previous value.
            MainForm.tssMessage.Text = "Ready"
            MainForm.tssMessage.ForeColor = Color.Black
            MainForm.tssMessage.BackColor = Color.White
            MainForm.tssMode.Text = "Online Mode"
            MainForm.tssMode.BackColor = Color.White
            OnlineMode = True
        End If
    End Sub

    ''' <summary>
    ''' Restores the same message and colours as the success branch above, without changing the
    ''' mode.
    ''' </summary>
    Private Sub ResetMainformMessage()
        MainForm.tssMessage.Text = "Ready"
        MainForm.tssMessage.ForeColor = Color.Black
        MainForm.tssMessage.BackColor = Color.White

    End Sub

End Class
