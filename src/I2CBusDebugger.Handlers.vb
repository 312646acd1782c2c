Imports System.IO

''' <summary>
''' The debugger's remaining buttons: SMBus alert response, register dump, PMBus compliance
''' tests, the group command list, the write-read logger, the Opus PMBus page and the timed test.
''' All traffic goes out as raw dongle frames (0x03 write, 0x04 receive, 0x05 write-read, 0x09
''' multiple transactions) through UsbTxRequest, like the frames in I2CBusDebugger.BusTransactions.vb.
''' </summary>
Partial Public Class I2CBusDebugger

#Region "Frame helpers"

    ''' <summary>
    ''' One SMBus write (command 0x03) of data() to the 8-bit write address, followed by a PEC
    ''' byte when pec is set (its complement when badPec is set). Returns the NACK position
    ''' (0 = every byte acknowledged) or -1 when the transfer failed.
    ''' </summary>
    Private Function DbgWrite(ByVal address8 As Byte, ByVal data() As Byte, Optional ByVal pec As Boolean = False, Optional ByVal badPec As Boolean = False) As Integer
        Dim crcReg(data.Length) As Byte
        Dim n As Integer = data.Length + Bln2Byte(pec)

        UsbIOBuffer(0) = n + 3
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H3
        UsbIOBuffer(3) = address8
        UsbIOBuffer(4) = n
        crcReg(0) = address8
        For i As Integer = 0 To data.Length - 1
            UsbIOBuffer(5 + i) = data(i)
            crcReg(i + 1) = data(i)
        Next
        If pec Then
            UsbIOBuffer(5 + data.Length) = CRC8(crcReg, data.Length + 1)
            If badPec Then UsbIOBuffer(5 + data.Length) = 255 - UsbIOBuffer(5 + data.Length)
        End If
        If UsbTxRequest(n + 5, 1, 10) <> 0 Then Return -1
        Return UsbIOBuffer(0)
    End Function

    ''' <summary>
    ''' One SMBus write-read (command 0x05): writes data() to the 8-bit address, then reads
    ''' noRead bytes. With pec set one more byte is read and checked against the CRC8 of the whole
    ''' transaction. Returns Nothing on a NACK, a failed transfer or a wrong PEC.
    ''' </summary>
    Private Function DbgRead(ByVal address8 As Byte, ByVal data() As Byte, ByVal noRead As Integer, Optional ByVal pec As Boolean = False) As Byte()
        Dim result(noRead - 1) As Byte
        Dim crcReg(data.Length + noRead + 1) As Byte
        Dim n As Integer = noRead + Bln2Byte(pec)

        UsbIOBuffer(0) = data.Length + 4
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H5
        UsbIOBuffer(3) = address8
        UsbIOBuffer(4) = n
        UsbIOBuffer(5) = data.Length
        For i As Integer = 0 To data.Length - 1
            UsbIOBuffer(6 + i) = data(i)
        Next
        If UsbTxRequest(data.Length + 6, n + 1, 10) <> 0 OrElse UsbIOBuffer(0) <> 0 Then Return Nothing
        Array.Copy(UsbIOBuffer, 1, result, 0, noRead)
        If pec Then
            crcReg(0) = address8
            Array.Copy(data, 0, crcReg, 1, data.Length)
            crcReg(data.Length + 1) = address8 Or 1
            Array.Copy(result, 0, crcReg, data.Length + 2, noRead)
            If CRC8(crcReg, data.Length + noRead + 2) <> UsbIOBuffer(noRead + 1) Then Return Nothing
        End If
        Return result
    End Function

    Private Function SlaveWriteAddress() As Byte
        Return CByte("&H" & txtSlaveAddress.Text) * 2
    End Function

    Private Sub ShowTestResult(ByVal testName As String, ByVal passed As Boolean, Optional ByVal detail As String = "")
        tssMessage.Text = testName & If(passed, " passed", " FAILED") & If(detail = "", "", ": " & detail)
        tssMessage.ForeColor = If(passed, Color.Black, Color.Red)
    End Sub

#End Region

#Region "Bus tab"

    ''' <summary>
    ''' SMBus Alert Response: a receive byte from address 0Ch returns the 7-bit address of the
    ''' alerting device in bits 7:1.
    ''' </summary>
    Private Sub btnSendARA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendARA.Click
        UsbIOBuffer(0) = 3
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H4
        UsbIOBuffer(3) = &HC * 2 Or 1
        UsbIOBuffer(4) = 1
        If UsbTxRequest(5, 2, 10) = 0 And UsbIOBuffer(0) = 0 Then
            lblAraAddress.Text = "0x" & Hex(UsbIOBuffer(1) >> 1).PadLeft(2, "0")
        Else
            lblAraAddress.Text = "No alert"
        End If
    End Sub

    ''' <summary>
    ''' Reads the registers From..To of the slave address one by one and lists them in the status
    ''' bar, through the module's debug range.
    ''' </summary>
    Private Sub btnDebug_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDebug.Click
        Dim text As String = ""
        DebugAddress = CByte("&H" & txtSlaveAddress.Text)
        DebugFrom = nudFromAddress.Value
        DebugTo = nudToAddress.Value
        For reg As Integer = DebugFrom To DebugTo
            text &= Hex(reg).PadLeft(2, "0") & ":" & Hex(I2cReadReg(DebugAddress, reg)).PadLeft(2, "0") & " "
        Next
        tssMessage.Text = text
    End Sub

#End Region

#Region "PMBus compliance tests"

    Private Sub btnOPERATION_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOPERATION_Test.Click
        Dim a8 As Byte = SlaveWriteAddress()
        Dim original() As Byte = DbgRead(a8, {&H1}, 1)
        Dim passed As Boolean = original IsNot Nothing
        Dim readBack() As Byte

        If passed Then
            For Each value As Byte In New Byte() {&H0, &H80}
                passed = passed And DbgWrite(a8, {&H1, value}) = 0
                readBack = DbgRead(a8, {&H1}, 1)
                passed = passed And readBack IsNot Nothing AndAlso readBack(0) = value
            Next
            DbgWrite(a8, {&H1, original(0)})
        End If
        ShowTestResult("OPERATION test", passed)
    End Sub

    ''' <summary>
    ''' PAGE_PLUS_WRITE (05h) of OPERATION on page 0 with its present value, read back through
    ''' PAGE 0.
    ''' </summary>
    Private Sub btnPAGE_PLUS_WRITE_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPAGE_PLUS_WRITE_Test.Click
        Dim a8 As Byte = SlaveWriteAddress()
        Dim passed As Boolean = DbgWrite(a8, {&H0, &H0}) = 0
        Dim original() As Byte = DbgRead(a8, {&H1}, 1)
        Dim readBack() As Byte

        passed = passed And original IsNot Nothing
        If passed Then
            passed = DbgWrite(a8, {&H5, 3, &H0, &H1, original(0)}) = 0
            readBack = DbgRead(a8, {&H1}, 1)
            passed = passed And readBack IsNot Nothing AndAlso readBack(0) = original(0)
        End If
        ShowTestResult("PAGE_PLUS_WRITE test", passed)
    End Sub

    ''' <summary>
    ''' PAGE_PLUS_READ (06h) of STATUS_WORD on page 0, compared with STATUS_WORD read after PAGE 0.
    ''' </summary>
    Private Sub btnPAGE_PLUS_READ_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPAGE_PLUS_READ_Test.Click
        Dim a8 As Byte = SlaveWriteAddress()
        Dim pagePlus() As Byte = DbgRead(a8, {&H6, 2, &H0, &H79}, 3)
        Dim direct() As Byte = Nothing

        If DbgWrite(a8, {&H0, &H0}) = 0 Then direct = DbgRead(a8, {&H79}, 2)
        ShowTestResult("PAGE_PLUS_READ test", pagePlus IsNot Nothing AndAlso direct IsNot Nothing AndAlso _
                       pagePlus(0) = 2 And pagePlus(1) = direct(0) And pagePlus(2) = direct(1))
    End Sub

    ''' <summary>
    ''' Reads one byte of every command code and lists the codes the device does not acknowledge.
    ''' </summary>
    Private Sub btnUnsupportedCommands_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnsupportedCommands_Test.Click
        Dim a8 As Byte = SlaveWriteAddress()
        Dim unsupported As New List(Of String)

        For code As Integer = 0 To 255
            If DbgRead(a8, {CByte(code)}, 1) Is Nothing Then unsupported.Add(Hex(code).PadLeft(2, "0"))
        Next
        DbgWrite(a8, {&H3})
        ShowTestResult("Unsupported commands test", True, unsupported.Count & " commands not acknowledged")
        MsgBox("Commands not acknowledged: " & String.Join(" ", unsupported.ToArray()), MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' A write of OPERATION with a wrong PEC must be refused: it is NACKed or STATUS_CML reports
    ''' the PEC failure (bit 5).
    ''' </summary>
    Private Sub btnCheckCRC8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheckCRC8.Click
        Dim a8 As Byte = SlaveWriteAddress()
        Dim original() As Byte = DbgRead(a8, {&H1}, 1)
        Dim nack As Integer
        Dim cml() As Byte

        If original Is Nothing Then ShowTestResult("PEC test", False, "no reply") : Exit Sub
        DbgWrite(a8, {&H3})
        nack = DbgWrite(a8, {&H1, original(0)}, True, True)
        cml = DbgRead(a8, {&H7E}, 1)
        ShowTestResult("PEC test", nack <> 0 Or (cml IsNot Nothing AndAlso (cml(0) And &H20) <> 0))
        DbgWrite(a8, {&H3})
    End Sub

    ' The write-protect tests of the families, each logging to a results file on the desktop.
    Private Sub btnWRITE_PROTECT_Test_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWRITE_PROTECT_Test.Click
        Test_WriteProtect_Acadia()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Test_WriteProtect_ManhattanSVID()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Test_WriteProtect_ManhattanSVIDR1()
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        Test_WriteProtect_RockyR2(tssMessage)
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        Test_WriteProtect_OpusB31(tssMessage)
    End Sub

#End Region

#Region "Group command list"

    ''' <summary>
    ''' Numbers the rows 1, 2, … in list order and keeps noGroupCommand equal to the row count.
    ''' </summary>
    Private Sub SequenceGroupCommand()
        For i As Integer = 0 To lvwGroupCmd.Items.Count - 1
            lvwGroupCmd.Items(i).Text = (i + 1).ToString
        Next
        noGroupCommand = lvwGroupCmd.Items.Count
        lblGroupCmdNo.Text = (noGroupCommand + 1).ToString
    End Sub

    Private Sub SetGroupCmdRow(ByVal item As ListViewItem)
        While item.SubItems.Count < 6
            item.SubItems.Add("")
        End While
        item.SubItems(1).Text = txtGroupCmdAddress.Text.ToUpper
        item.SubItems(2).Text = txtGroupCmdCommand.Text.ToUpper
        item.SubItems(3).Text = txtGroupCmdLowByte.Text.ToUpper
        item.SubItems(4).Text = txtGroupCmdHighByte.Text.ToUpper
        item.SubItems(5).Text = nudGroupCmdNoByte.Value.ToString
    End Sub

    Private Sub btnGroupCmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdAdd.Click
        If lvwGroupCmd.Items.Count >= 10 Then
            MsgBox("Transmit buffer is full. Commands above 10 are not loaded")
            Exit Sub
        End If
        blnListViewAdd = True
        SetGroupCmdRow(lvwGroupCmd.Items.Add(""))
        SequenceGroupCommand()
    End Sub

    Private Sub btnGroupCmdEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdEdit.Click
        If lvwGroupCmd.SelectedItems.Count = 0 Then Exit Sub
        blnListViewAdd = False
        SetGroupCmdRow(lvwGroupCmd.SelectedItems(0))
    End Sub

    Private Sub btnGroupCmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdDelete.Click
        If lvwGroupCmd.SelectedItems.Count = 0 Then Exit Sub
        lvwGroupCmd.Items.Remove(lvwGroupCmd.SelectedItems(0))
        SequenceGroupCommand()
    End Sub

    Private Sub btnGroupCmdDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdDeleteAll.Click
        lvwGroupCmd.Items.Clear()
        SequenceGroupCommand()
    End Sub

    Private Sub MoveGroupCmd(ByVal offset As Integer)
        If lvwGroupCmd.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = lvwGroupCmd.SelectedItems(0)
        Dim index As Integer = item.Index + offset
        If index < 0 Or index >= lvwGroupCmd.Items.Count Then Exit Sub
        lvwGroupCmd.Items.Remove(item)
        lvwGroupCmd.Items.Insert(index, item)
        item.Selected = True
        SequenceGroupCommand()
    End Sub

    Private Sub btnGroupCmdMoveUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveUp.Click
        MoveGroupCmd(-1)
    End Sub

    Private Sub btnGroupCmdMoveDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdMoveDown.Click
        MoveGroupCmd(1)
    End Sub

    ''' <summary>
    ''' Shows the clicked row in the edit panel.
    ''' </summary>
    Private Sub lvwGroupCmd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwGroupCmd.Click, lvwGroupCmd.DoubleClick
        If lvwGroupCmd.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = lvwGroupCmd.SelectedItems(0)
        lblGroupCmdNo.Text = item.Text
        txtGroupCmdAddress.Text = item.SubItems(1).Text
        txtGroupCmdCommand.Text = item.SubItems(2).Text
        txtGroupCmdLowByte.Text = item.SubItems(3).Text
        txtGroupCmdHighByte.Text = item.SubItems(4).Text
        nudGroupCmdNoByte.Value = CInt(item.SubItems(5).Text)
        If sender Is lvwGroupCmd AndAlso TypeOf e Is MouseEventArgs AndAlso CType(e, MouseEventArgs).Clicks > 1 Then txtGroupCmdAddress.Focus()
    End Sub

    ''' <summary>
    ''' Writes the rows in the layout btnGroupCmdLoad reads: No, AddressW, Command, LowByte,
    ''' HighByte, NoDataByte, separated by CsvSeparator.
    ''' </summary>
    Private Sub btnGroupCmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdSave.Click
        Dim saveFileDlg As New SaveFileDialog
        saveFileDlg.DefaultExt = If(CsvSeparator = ",", "csv", "ssv")
        saveFileDlg.Filter = saveFileDlg.DefaultExt & " files (*." & saveFileDlg.DefaultExt & ")|*." & saveFileDlg.DefaultExt & "|All files (*.*)|*.*"
        If saveFileDlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
        SaveGroupCommands(saveFileDlg.FileName)
    End Sub

    Public Sub SaveGroupCommands(ByVal fileName As String)
        Using writer As New StreamWriter(fileName)
            For Each item As ListViewItem In lvwGroupCmd.Items
                Dim fields As New List(Of String)
                For Each subItem As ListViewItem.ListViewSubItem In item.SubItems
                    fields.Add(subItem.Text)
                Next
                writer.WriteLine(String.Join(CsvSeparator, fields.ToArray()))
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Sends the listed commands: as one PMBus group command (one transaction with a repeated
    ''' start between devices, dongle command 0x09 mode 1) or as separate writes. Each record is
    ''' the write address, the command code, LowByte and HighByte as NoDataByte asks, and the PEC
    ''' when chkGroupCmdPEC is checked.
    ''' </summary>
    Private Sub btnGroupCmdSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdSend.Click
        Dim records As New List(Of Byte())
        Dim failed As Boolean = False

        For Each item As ListViewItem In lvwGroupCmd.Items
            Dim record As New List(Of Byte)
            record.Add(CByte("&H" & item.SubItems(1).Text))
            record.Add(CByte("&H" & item.SubItems(2).Text))
            If CInt(item.SubItems(5).Text) >= 1 Then record.Add(CByte("&H" & item.SubItems(3).Text))
            If CInt(item.SubItems(5).Text) >= 2 Then record.Add(CByte("&H" & item.SubItems(4).Text))
            If chkGroupCmdPEC.Checked Then record.Add(CRC8(record.ToArray(), record.Count))
            records.Add(record.ToArray())
        Next
        If records.Count = 0 Then Exit Sub

        If radGroup.Checked Then
            MrwBufferIndex = 1
            MrwNoReadByte = 0
            MrwCmdBuffer(0) = records.Count
            For Each record As Byte() In records
                MrwCmdBuffer(MrwBufferIndex) = record(0)
                MrwCmdBuffer(MrwBufferIndex + 1) = record.Length - 1
                Array.Copy(record, 1, MrwCmdBuffer, MrwBufferIndex + 2, record.Length - 1)
                MrwBufferIndex += record.Length + 1
            Next
            failed = ExeMultipleReadWrite(1) <> 0 OrElse UsbIOBuffer(0) <> 0
        Else
            For Each record As Byte() In records
                failed = failed Or DbgWrite(record(0), record.Skip(1).ToArray()) <> 0
            Next
        End If
        tssMessage.Text = If(failed, "Group command failed", "Group command sent")
        tssMessage.ForeColor = If(failed, Color.Red, Color.Black)
    End Sub

#End Region

#Region "Write-read logger, ADC average, OTP CRC"

    ''' <summary>
    ''' Starts or stops the logger: once a second the data is written to the register and read
    ''' back, for the time set in hours, minutes and seconds.
    ''' </summary>
    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        If tmrLogger.Enabled Then
            tmrLogger.Stop()
            btnStart.Text = "Start"
        Else
            LogCounter = 0
            stoptest = False
            btnStart.Text = "Stop"
            tmrLogger.Start()
        End If
    End Sub

    Private Sub tmrLogger_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrLogger.Tick
        Dim address As Byte = CByte("&H" & txtWRTaddress.Text)
        Dim register As Byte = CByte("&H" & txtWRTregister.Text)
        Dim data As Byte = CByte("&H" & txtWrtWriteData.Text)

        i2cWriteReg(address, register, data)
        WrtReadData = I2cReadReg(address, register)
        lblWrtReadData.Text = Hex(WrtReadData).PadLeft(2, "0")
        LogCounter += 1
        lblCounter.Text = LogCounter.ToString
        If WrtReadData <> data Then
            tssMessage.Text = "Read-back " & Hex(WrtReadData) & " <> " & Hex(data) & " at " & LogCounter
            tssMessage.ForeColor = Color.Red
        End If
        If LogCounter >= nudHour.Value * 3600 + nudMinute.Value * 60 + nudSecond.Value Then
            tmrLogger.Stop()
            btnStart.Text = "Start"
        End If
    End Sub

    ''' <summary>
    ''' Repeats the read set up on the first tab (address, written bytes) the given number of
    ''' times and shows the average of the first two received bytes as a word, low byte first.
    ''' </summary>
    Private Sub btnADCReadADCAverage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADCReadADCAverage.Click
        Dim txtTxDataArray() As TextBox = {txtTxData1, txtTxData2, txtTxData3, txtTxData4, txtTxData5, _
                                           txtTxData6, txtTxData7, txtTxData8}
        Dim writeData(nudNoTxData.Value - 1) As Byte
        Dim readings As Integer = CInt(txtADCNumberOfReadings.Text)
        Dim total As Double = 0
        Dim reply() As Byte

        For i As Integer = 0 To writeData.Length - 1
            writeData(i) = CByte("&H" & txtTxDataArray(i).Text)
        Next
        For i As Integer = 1 To readings
            reply = DbgRead(SlaveWriteAddress(), writeData, 2)
            If reply Is Nothing Then ShowTestResult("ADC read", False, "reading " & i) : Exit Sub
            total += reply(0) + reply(1) * 256
        Next
        txtADCAverageADCOutput.Text = Format(total / readings, "0.00")
    End Sub

    ''' <summary>
    ''' Reads the OTP CRC byte of the selected device, for the families whose register list has
    ''' one.
    ''' </summary>
    Private Sub btnReadOTPCRC8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadOTPCRC8.Click
        Dim register As stRegisterList
        If TotalDevice = 0 Then MsgBox("Please add a device first") : Exit Sub
        Select Case Device(SelectedDeviceIndex).Family
            Case "Baxter" : register = Baxter.OTP_CRC_BYTE
            Case "Comanche" : register = Comanche.OTP_CRC_BYTE
            Case "Katahdin" : register = Katahdin.OTP_CRC_BYTE
            Case "ManhattanSVID" : register = ManhattanSVID.OTP_CRC_BYTE
            Case "ManhattanSVIDR1" : register = ManhattanSVIDR1.OTP_CRC_BYTE
            Case "Meldara" : register = Meldara.OTP_CRC_BYTE
            Case "MeldaraB" : register = MeldaraB.OTP_CRC_BYTE
            Case "Salem" : register = Salem.OTP_CRC_BYTE
            Case Else
                Label51.Text = "No OTP CRC"
                Exit Sub
        End Select
        ReadRegister(SelectedDeviceIndex, register)
        Label51.Text = "0x" & Hex(GetRegisterValue(SelectedDeviceIndex, register)).PadLeft(2, "0")
    End Sub

    ''' <summary>
    ''' Reads command A1h from the address the given number of times and lists the words.
    ''' </summary>
    Private Sub btnReadA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadA1.Click
        Dim a8 As Byte = CByte("&H" & txtIxraliaAddress.Text) * 2
        Dim lines As New List(Of String)
        Dim reply() As Byte

        For i As Integer = 1 To nudReadA1.Value
            reply = DbgRead(a8, {&HA1}, 2)
            lines.Add(If(reply Is Nothing, "NACK", Hex(reply(1)).PadLeft(2, "0") & Hex(reply(0)).PadLeft(2, "0")))
        Next
        txtReadA1.Text = String.Join(vbCrLf, lines.ToArray())
    End Sub

#End Region

#Region "Opus PMBus page"

    Private Function OpusAddress() As Byte
        Return CByte("&H" & txtOpusAddress.Text) * 2
    End Function

    Private Function OpusReadHex(ByVal command As Byte, ByVal noRead As Integer) As String
        Dim reply() As Byte = DbgRead(OpusAddress(), {command}, noRead, chkOpusEnablePEC.Checked)
        Dim text As String = ""
        If reply Is Nothing Then Return "--"
        For i As Integer = noRead - 1 To 0 Step -1
            text &= Hex(reply(i)).PadLeft(2, "0")
        Next
        Return text
    End Function

    Private Sub OpusWrite(ByVal data() As Byte)
        If DbgWrite(OpusAddress(), data, chkOpusEnablePEC.Checked) <> 0 Then
            tssMessage.Text = "Write failed"
            tssMessage.ForeColor = Color.Red
        Else
            tssMessage.Text = "Ready"
            tssMessage.ForeColor = Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Volts per VID step of the selected resolution: 5 mV (VID 1 = 0.25 V) or 10 mV (VID 1 =
    ''' 0.5 V).
    ''' </summary>
    Private Function OpusVidStep() As Double
        Return If(cboOpusVIDResolution.SelectedIndex = 1, 0.01, 0.005)
    End Function

    Private Sub btnOpusClearFaults_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpusClearFaults.Click
        OpusWrite({&H3})
    End Sub

    Private Sub btnOpusReadStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpusReadStatus.Click
        txtOpusStatusWord.Text = OpusReadHex(&H79, 2)
        txtOpusStatusVout.Text = OpusReadHex(&H7A, 1)
        txtOpusStatusIout.Text = OpusReadHex(&H7B, 1)
        txtOpusStatusInput.Text = OpusReadHex(&H7C, 1)
        txtOpusStatusTemp.Text = OpusReadHex(&H7D, 1)
        txtOpusStatusCML.Text = OpusReadHex(&H7E, 1)
        txtOpusStatusMfr.Text = OpusReadHex(&H80, 1)
    End Sub

    ''' <summary>
    ''' READ_VIN and READ_IOUT in Linear11, READ_VOUT as a VID code of the selected resolution.
    ''' </summary>
    Private Sub btnOpusReadTelemetry_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpusReadTelemetry.Click
        Dim reply() As Byte
        reply = DbgRead(OpusAddress(), {&H88}, 2, chkOpusEnablePEC.Checked)
        txtOpusReadVin.Text = If(reply Is Nothing, "--", Format(LinearDataFormat2Value(reply), "0.000"))
        reply = DbgRead(OpusAddress(), {&H8B}, 2, chkOpusEnablePEC.Checked)
        If reply Is Nothing Then
            txtOpusReadVout.Text = "--"
        Else
            Dim vid As Integer = reply(0)
            txtOpusReadVout.Text = Format(If(vid = 0, 0, (vid - 1) * OpusVidStep() + OpusVidStep() * 50), "0.000")
        End If
        reply = DbgRead(OpusAddress(), {&H8C}, 2, chkOpusEnablePEC.Checked)
        txtOpusReadIout.Text = If(reply Is Nothing, "--", Format(LinearDataFormat2Value(reply), "0.000"))
    End Sub

    Private Sub btnOpusSetVoutCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpusSetVoutCommand.Click
        Dim vid As Integer = CInt(Math.Round((nudOpusSetVoutCommand.Value - OpusVidStep() * 50) / OpusVidStep())) + 1
        If vid < 0 Or vid > 255 Then MsgBox("VOUT is out of the VID range") : Exit Sub
        OpusWrite({&H21, CByte(vid), 0})
    End Sub

    Private Sub cboOpusVIDResolution_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOpusVIDResolution.SelectedIndexChanged
        nudOpusSetVoutCommand.Increment = OpusVidStep()
    End Sub

    Private Sub btnOpusReadPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpusReadPage.Click
        txtOpusPage.Text = OpusReadHex(&H0, 1)
    End Sub

    Private Sub btnOpusWritePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpusWritePage.Click
        OpusWrite({&H0, CByte("&H" & txtOpusPage.Text)})
    End Sub

    Private Sub btnOpusReadRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpusReadRegister.Click
        txtOpusRegData.Text = OpusReadHex(CByte("&H" & txtOpusRegAddr.Text), 1)
    End Sub

    Private Sub btnOpusWriteRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpusWriteRegister.Click
        OpusWrite({CByte("&H" & txtOpusRegAddr.Text), CByte("&H" & txtOpusRegData.Text)})
    End Sub

#End Region

#Region "Timed test"

    ''' <summary>
    ''' Repeats the read set up on the first tab for the time set in hours, minutes and seconds,
    ''' counting failed transfers, until the time is up or the stop button is pressed.
    ''' </summary>
    Private Sub btnNorvetroTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNorvetroTest.Click
        Dim endTime As DateTime = Now.AddSeconds(nudHour.Value * 3600 + nudMinute.Value * 60 + nudSecond.Value)
        Dim failures, runs As Integer

        stoptest = False
        While Not stoptest And Now < endTime
            btnRead_Click(sender, e)
            runs += 1
            If UsbError <> 0 Then failures += 1
            lblTimeRemaining.Text = (endTime - Now).ToString("hh\:mm\:ss")
            Application.DoEvents()
        End While
        lblTimeRemaining.Text = "00:00:00"
        ShowTestResult("Timed test", failures = 0, runs & " reads, " & failures & " failed")
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        stoptest = True
    End Sub

#End Region

End Class
