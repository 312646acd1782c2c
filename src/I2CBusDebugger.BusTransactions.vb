' Turns the debugger's controls into byte frames for a USB-attached I2C master and shows the
' results. Most handlers fill the shared UsbIOBuffer, then call UsbTxRequest with byte 0 plus 2 as
' the total length. In that frame, byte 0 counts the bytes from index 2 on, byte 1 is zero and
' byte 2 picks the operation. Replies are read back from the same buffer starting at index 1. The
' send, receive and read handlers also compute a PEC with CRC8 and show it beside the received
' one. Other handlers build a command list in MrwCmdBuffer, load up to ten group commands from a
' file, hide tabs by user level and keep a single form instance.
Imports System.IO
Imports System.Threading

Partial Public Class I2CBusDebugger
    Inherits System.Windows.Forms.Form

#Region "Connect Received Event in USB Module"

    ''' <summary>
    ''' Writes the hex bytes from the first nudNoTxData Tx boxes to the slave, optionally followed
    ''' by a PEC byte. Example: 2 data bytes with PEC enabled give byte 0 = 2+3+1 = 6, an 8-byte
    ''' frame with indices 0 to 7, data at 5 and 6 and the PEC at 7.
    ''' </summary>
    Private Sub btnSendOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendOnly.Click
        Dim i As Integer
        ' Gathers the write address and up to eight data bytes as the input for CRC8.
        Dim CrcReg(9) As Byte
        Dim PECData As Byte
        Dim txtTxDataArray() As TextBox = {txtTxData1, txtTxData2, txtTxData3, txtTxData4, txtTxData5, _
                                           txtTxData6, txtTxData7, txtTxData8}

        picRead.Image = Nothing
        picWrite.Image = Nothing
        picReceive.Image = Nothing
        lblReceivedPEC.Text = ""
        lblExpectedPEC.Text = ""
        lblCorrectTxPEC.Text = ""

        ' Counts bytes 2, 3 and 4 plus the data bytes, plus Bln2Byte of the PEC checkbox.
        UsbIOBuffer(0) = Convert.ToByte(nudNoTxData.Value) + 3 + Bln2Byte(chkEnablePEC.Checked)
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H3
        ' Shifts the 7-bit hex address left one place, leaving bit 0 clear for a write, so 50
        ' becomes A0. Text above 7F gives a product over 255 that does not fit in the byte.
        UsbIOBuffer(3) = CByte("&H" & txtSlaveAddress.Text) * 2        'Write Address
        UsbIOBuffer(4) = Convert.ToByte(nudNoTxData.Value) + Bln2Byte(chkEnablePEC.Checked)

        CrcReg(0) = UsbIOBuffer(3)
        ' After the loop i equals the data count, which the PEC steps below use as both the CRC
        ' length and the PEC position.
        For i = 0 To (nudNoTxData.Value - 1)
            UsbIOBuffer(i + 5) = CByte("&H" & txtTxDataArray(i).Text)
            CrcReg(i + 1) = UsbIOBuffer(i + 5)
        Next

        ' Covers the address plus i data bytes. The correct value is shown even when PEC is off or
        ' an error is inserted.
        PECData = CRC8(CrcReg, i + 1)
        lblCorrectTxPEC.Text = Hex(PECData).PadLeft(2, "0")
        If chkEnablePEC.Checked Then
            If chkInsertPecError.Checked Then
                ' 255 minus the PEC can never equal the PEC, since that would need 127.5, so the
                ' slave always gets a wrong checksum.
                UsbIOBuffer(i + 5) = 255 - PECData
            Else
                UsbIOBuffer(i + 5) = PECData
            End If
        End If

        i = UsbTxRequest(UsbIOBuffer(0) + 2, 1, 10)
        If i = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If
    End Sub

    ''' <summary>
    ''' Reads nudNoRxData bytes from the slave and checks their PEC. The data and the trailing PEC
    ''' come back from index 1, overwriting the request frame.
    ''' </summary>
    Private Sub btnReceiveOnly_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReceiveOnly.Click
        Dim i As Integer
        Dim CrcReg(9) As Byte
        Dim status As Integer
        Dim txtRxDataArray() As TextBox = {txtRxData1, txtRxData2, txtRxData3, txtRxData4, txtRxData5, _
                                           txtRxData6, txtRxData7, txtRxData8}

        ' Clears all eight Rx boxes so a failed or shorter read leaves no stale values.
        For i = 0 To 7
            txtRxDataArray(i).Text = ""
        Next

        picRead.Image = Nothing
        picWrite.Image = Nothing
        picReceive.Image = Nothing
        lblReceivedPEC.Text = ""
        lblExpectedPEC.Text = ""
        lblCorrectTxPEC.Text = ""

        UsbIOBuffer(0) = Convert.ToByte(nudNoRxData.Value) + 3 + Bln2Byte(chkEnablePEC.Checked)
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H4
        ' Multiplication binds before Or, so the address is shifted first and then the read bit is
        ' set: 50 becomes A1.
        UsbIOBuffer(3) = CByte("&H" & txtSlaveAddress.Text) * 2 Or 1
        UsbIOBuffer(4) = Convert.ToByte(nudNoRxData.Value) + Bln2Byte(chkEnablePEC.Checked)

        status = UsbTxRequest(UsbIOBuffer(0) + 2, UsbIOBuffer(4) + 1, 10)

        CrcReg(0) = CByte("&H" & txtSlaveAddress.Text) * 2 Or 1

        If status = 0 Then
            picReceive.Image = My.Resources.Ok
            For i = 0 To nudNoRxData.Value - 1
                txtRxDataArray(i).Text = Hex(UsbIOBuffer(i + 1)).PadLeft(2, "0")
                CrcReg(i + 1) = UsbIOBuffer(i + 1)
            Next
            ' After the loop i equals the count, so this is the byte right after the data. With 3
            ' data bytes it is UsbIOBuffer(4).
            lblReceivedPEC.Text = Hex(UsbIOBuffer(i + 1)).PadLeft(2, "0")
            ' The expected PEC covers the read address and the data, which is count plus one
            ' bytes.
            lblExpectedPEC.Text = Hex(CRC8(CrcReg, nudNoRxData.Value + 1)).PadLeft(2, "0")
        Else
            picReceive.Image = My.Resources.Close
        End If
    End Sub

    ''' <summary>
    ''' Writes the Tx bytes, then reads nudNoRxData bytes from the same slave with operation 5. Byte
    ''' 4 holds the read count and byte 5 the write count. Data therefore starts at index 6, and
    ''' byte 0 counts one more header byte than in a plain send.
    ''' </summary>
    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim NoCrcData, CRCDataIdx, status As Integer
        ' 21 bytes hold the longest CRC input: the write address, 8 sent bytes, the read address
        ' and 8 received bytes make 18.
        Dim CrcReg(20) As Byte
        Dim txtTxDataArray() As TextBox = {txtTxData1, txtTxData2, txtTxData3, txtTxData4, txtTxData5, _
                                           txtTxData6, txtTxData7, txtTxData8}
        Dim txtRxDataArray() As TextBox = {txtRxData1, txtRxData2, txtRxData3, txtRxData4, txtRxData5, _
                                           txtRxData6, txtRxData7, txtRxData8}
        For NoCrcData = 0 To 7
            txtRxDataArray(NoCrcData).Text = ""
        Next

        picRead.Image = Nothing
        picWrite.Image = Nothing
        picReceive.Image = Nothing
        lblReceivedPEC.Text = ""
        lblExpectedPEC.Text = ""
        lblCorrectTxPEC.Text = ""

        UsbIOBuffer(0) = Convert.ToByte(nudNoTxData.Value) + 4 + Bln2Byte(chkEnablePEC.Checked)
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H5
        UsbIOBuffer(3) = CByte("&H" & txtSlaveAddress.Text) * 2        'Write Address
        UsbIOBuffer(4) = Convert.ToByte(nudNoRxData.Value) + Bln2Byte(chkEnablePEC.Checked)
        UsbIOBuffer(5) = nudNoTxData.Value

        CrcReg(0) = UsbIOBuffer(3)

        For NoCrcData = 0 To (nudNoTxData.Value - 1)
            UsbIOBuffer(NoCrcData + 6) = CByte("&H" & txtTxDataArray(NoCrcData).Text)
            CrcReg(NoCrcData + 1) = UsbIOBuffer(NoCrcData + 6)
        Next

        status = UsbTxRequest(UsbIOBuffer(0) + 2, UsbIOBuffer(4) + 1, 10)

        'Write Address + 1
        CrcReg(NoCrcData + 1) = CByte("&H" & txtSlaveAddress.Text) * 2 Or 1

        ' By now CrcReg holds the write address, the sent bytes and the read address at index
        ' NoCrcData+1. Received bytes follow from NoCrcData+2.
        If status = 0 Then
            picRead.Image = My.Resources.Ok
            For CRCDataIdx = 0 To nudNoRxData.Value - 1
                txtRxDataArray(CRCDataIdx).Text = Hex(UsbIOBuffer(CRCDataIdx + 1)).PadLeft(2, "0")
                CrcReg(CRCDataIdx + NoCrcData + 2) = UsbIOBuffer(CRCDataIdx + 1)
            Next
            lblReceivedPEC.Text = Hex(UsbIOBuffer(CRCDataIdx + 1)).PadLeft(2, "0")
            ' Example: 1 byte sent and 2 read give CRC input indices 0 to 4, a length of 1+2+2 =
            ' 5.
            lblExpectedPEC.Text = Hex(CRC8(CrcReg, NoCrcData + CRCDataIdx + 2)).PadLeft(2, "0")
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

    ''' <summary>
    ''' Sends operation 18h with the write count and Tx bytes, then the read count and the bytes
    ''' typed in the Rx boxes, and processes no reply. The Rx boxes are not cleared here because
    ''' their contents are sent.
    ''' </summary>
    Private Sub btnMsRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMsRead.Click
        Dim NoCrcData, NoRxData, status As Integer
        Dim CrcReg(20) As Byte
        Dim txtTxDataArray() As TextBox = {txtTxData1, txtTxData2, txtTxData3, txtTxData4, txtTxData5, _
                                           txtTxData6, txtTxData7, txtTxData8}
        Dim txtRxDataArray() As TextBox = {txtRxData1, txtRxData2, txtRxData3, txtRxData4, txtRxData5, _
                                           txtRxData6, txtRxData7, txtRxData8}

        picRead.Image = Nothing
        picWrite.Image = Nothing
        picReceive.Image = Nothing
        lblReceivedPEC.Text = ""
        lblExpectedPEC.Text = ""
        lblCorrectTxPEC.Text = ""

        ' Counts bytes 2 to 4, the Tx data, the read count byte and the Rx data, with no PEC.
        ' Example: 2 and 3 give 9, an 11-byte frame.
        UsbIOBuffer(0) = Convert.ToByte(nudNoTxData.Value) + 4 + Convert.ToByte(nudNoRxData.Value)
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H18
        UsbIOBuffer(3) = CByte("&H" & txtSlaveAddress.Text) * 2        'Write Address
        UsbIOBuffer(4) = Convert.ToByte(nudNoTxData.Value)

        For NoCrcData = 0 To (nudNoTxData.Value - 1)
            UsbIOBuffer(NoCrcData + 5) = CByte("&H" & txtTxDataArray(NoCrcData).Text)
        Next

        ' Placed right after the last Tx byte, so the Rx bytes start at index Tx count plus 6.
        UsbIOBuffer(nudNoTxData.Value + 5) = Convert.ToByte(nudNoRxData.Value)

        For NoRxData = 0 To (nudNoRxData.Value - 1)
            UsbIOBuffer(nudNoTxData.Value + 6 + NoRxData) = CByte("&H" & txtRxDataArray(NoRxData).Text)
        Next

        status = UsbTxRequest(UsbIOBuffer(0) + 2, 0, 10)

    End Sub

    ''' <summary>
    ''' Sends operation 16h in a six-byte frame carrying the shifted address, register and data from
    ''' the timeout fields.
    ''' </summary>
    Private Sub btnTimeoutTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTimeoutTest.Click
        UsbIOBuffer(0) = 4
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H16
        UsbIOBuffer(3) = CByte("&H" & txtTimeoutAddr.Text) * 2
        UsbIOBuffer(4) = CByte("&H" & txtTimeoutReg.Text)
        UsbIOBuffer(5) = CByte("&H" & txtTimeoutData.Text)

        UsbTxRequest(6, 0, 5)
    End Sub

    ''' <summary>
    ''' Uses the same operation 16h as the timeout test, but with a single zero byte after it,
    ''' making a four-byte frame.
    ''' </summary>
    Private Sub btnSclLow35ms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSclLow35ms.Click
        UsbIOBuffer(0) = 2
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H16
        UsbIOBuffer(3) = 0

        UsbTxRequest(4, 0, 5)
    End Sub

    ''' <summary>
    ''' Same frame as the timeout test, but with operation 17h.
    ''' </summary>
    Private Sub btnStopStartTest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStopStartTest.Click
        UsbIOBuffer(0) = 4
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H17
        UsbIOBuffer(3) = CByte("&H" & txtTimeoutAddr.Text) * 2
        UsbIOBuffer(4) = CByte("&H" & txtTimeoutReg.Text)
        UsbIOBuffer(5) = CByte("&H" & txtTimeoutData.Text)

        UsbTxRequest(6, 0, 5)
    End Sub

    ''' <summary>
    ''' Operation 0 carries the speed control's value as one byte, so the value must lie in 0 to
    ''' 255.
    ''' </summary>
    Private Sub btnSetI2CSpeed_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetI2CSpeed.Click
        UsbIOBuffer(0) = 2
        UsbIOBuffer(1) = 0
        UsbIOBuffer(2) = &H0
        UsbIOBuffer(3) = nudI2CSpeed.Value

        UsbTxRequest(4, 0, 5)
    End Sub

    Private Sub I2CBusDebugger_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Removing index 5 twice drops the sixth and seventh tabs, because the seventh moves into
        ' index 5 after the first removal.
        If Board.UserLevel <> "POWERUSER" Then
            TabControl1.TabPages.RemoveAt(5)
            TabControl1.TabPages.RemoveAt(5)
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other frames, byte 0 holds 11h and no count, with the flag index in byte 1 and
    ''' the hex value in byte 2. With no list item selected the index is -1, which does not fit the
    ''' byte.
    ''' </summary>
    Private Sub btnSetFlag_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetFlag.Click
        UsbIOBuffer(0) = &H11
        UsbIOBuffer(1) = cboFlagList.SelectedIndex
        UsbIOBuffer(2) = CByte("&H" & txtFlagValue.Text)
        UsbTxRequest(3, 0, 5)
    End Sub

    ''' <summary>
    ''' Writes a register range in the slave one register at a time through i2cWriteReg. With
    ''' rad00toFF set each register gets its own address as data; otherwise it gets the txData
    ''' value.
    ''' </summary>
    Private Sub btnWritePattern_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWritePattern.Click
        Dim idxAddress As Integer
        Dim idxSlaveAddress As Byte

        idxSlaveAddress = CByte("&H" & txtSlaveAddress.Text)
        ' The orange status strip doubles as a busy marker: a click while it is orange does
        ' nothing, and it turns white once the loop ends.
        If tssMessage.BackColor <> Color.Orange Then
            tssMessage.BackColor = Color.Orange
            If (rad00toFF.Checked) Then
                For idxAddress = nudFromAddress.Value To nudToAddress.Value
                    i2cWriteReg(idxSlaveAddress, idxAddress, idxAddress)
                    ' The 5 ms pause between writes makes a full 00 to FF range take at least
                    ' about 1.3 seconds on the UI thread.
                    Thread.Sleep(5)
                Next
            Else
                For idxAddress = nudFromAddress.Value To nudToAddress.Value
                    i2cWriteReg(idxSlaveAddress, idxAddress, CByte("&H" & txtData.Text))
                    Thread.Sleep(5)
                Next
            End If
            tssMessage.BackColor = Color.White
        End If
    End Sub

    ''' <summary>
    ''' Builds a one-command list in MrwCmdBuffer and runs it with ExeMultipleReadWrite. Index 0
    ''' holds the number of commands and is filled last, once the count is known. The command's
    ''' bytes A0h, 01h, start address and length follow from index 1.
    ''' </summary>
    Private Sub btnReadEEPROM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReadEEPROM.Click
        MrwBufferIndex = 1
        MrwNoCommand = 0

        MrwCmdBuffer(MrwBufferIndex) = &HA0
        MrwBufferIndex = MrwBufferIndex + 1

        MrwCmdBuffer(MrwBufferIndex) = &H1
        MrwBufferIndex = MrwBufferIndex + 1

        MrwCmdBuffer(MrwBufferIndex) = Convert.ToByte(nudFromAddress.Value)
        MrwBufferIndex = MrwBufferIndex + 1

        ' The count includes both ends, so 10 to 1F gives 16. It relies on To not being below
        ' From, which the handlers below keep when a value changes.
        MrwCmdBuffer(MrwBufferIndex) = (Convert.ToByte(nudToAddress.Value) - Convert.ToByte(nudFromAddress.Value)) + 1
        MrwBufferIndex = MrwBufferIndex + 1

        MrwNoCommand = MrwNoCommand + 1
        MrwCmdBuffer(0) = MrwNoCommand
        ExeMultipleReadWrite(0)
    End Sub


    ''' <summary>
    ''' Wired to ValueChanged; it keeps From no larger than To by lowering From.
    ''' </summary>
    Private Sub nudFromAddress_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudFromAddress.ValueChanged
        If nudFromAddress.Value > nudToAddress.Value Then
            SetValue(nudFromAddress, nudToAddress.Value)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the From handler by raising To to From when it drops below it, so the length
    ''' computed in btnReadEEPROM_Click stays at least one.
    ''' </summary>
    Private Sub nudToAddress_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudToAddress.ValueChanged
        If nudToAddress.Value < nudFromAddress.Value Then
            SetValue(nudToAddress, nudFromAddress.Value)
        End If
    End Sub

#End Region

#Region "Singleton Pattern: Only instance of the class is allowed at a time"
    ''' <summary>
    ''' Creates the form on first use and returns the same object until it is closed.
    ''' </summary>
    Public Shared ReadOnly Property Instance() As I2CBusDebugger
        Get
            If anInstance Is Nothing Then
                anInstance = New I2CBusDebugger
            End If
            Return anInstance
        End Get
    End Property

    Private Sub I2CBusDebugger_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Clearing the field makes the next Instance call build a new form instead of returning
        ' the closed one.
        anInstance = Nothing
    End Sub
#End Region

#Region "Group Command Module"

    ''' <summary>
    ''' Loads group commands from a user-chosen file into lvwGroupCmd, then calls
    ''' SequenceGroupCommand, even when loading failed part-way.
    ''' </summary>
    Private Sub btnGroupCmdLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGroupCmdLoad.Click
        Dim groupCmd As String
        Dim itemGroupCmd As ListViewItem
        Dim cmdItem As ListViewItem.ListViewSubItem
        Dim i As Integer


        Dim objStreamReader As StreamReader = Nothing
        Dim openFileDlg As New OpenFileDialog

        With openFileDlg
            ' The extension and filter follow CsvSeparator: csv for a comma, ssv for anything
            ' else.
            If CsvSeparator = "," Then
                .DefaultExt = "csv"
                .Filter = "csv files (*.csv)|*.csv|All files (*.*)|*.*"
            Else
                .DefaultExt = "ssv"
                .Filter = "ssv files (*.ssv)|*.ssv|All files (*.*)|*.*"
            End If
            .FilterIndex = 1
            .Title = "Open File"
        End With

        If openFileDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                lvwGroupCmd.Items.Clear()
                noGroupCommand = 0
                objStreamReader = New StreamReader(openFileDlg.FileName)

                noGroupCommand = 0
                groupCmd = objStreamReader.ReadLine()
                ' Skips leading lines that are exactly //. In VB a Nothing string compares equal
                ' to an empty one, so end of file also stops this loop and the next.
                While groupCmd = "//"
                    groupCmd = objStreamReader.ReadLine()
                End While

                While groupCmd <> ""
                    noGroupCommand = noGroupCommand + 1
                    ' The eleventh line resets the count to ten, warns and stops, so at most ten
                    ' rows are loaded.
                    If noGroupCommand > 10 Then
                        noGroupCommand = 10
                        MsgBox("Transmit buffer is full. Commands above 10 are not loaded")
                        Exit While
                    End If

                    itemGroupCmd = lvwGroupCmd.Items.Add(noGroupCommand.ToString)
                    ' Each pass drops the text up to the next separator and keeps the field before
                    ' the following one. For a,b,c,d,e,f the first field is replaced by the row
                    ' number, b to e become sub-items, and f is added below. A line with fewer
                    ' than five separators makes Substring throw; the catch shows the error and
                    ' keeps rows already added.
                    For i = 1 To 4
                        groupCmd = groupCmd.Substring(groupCmd.IndexOf(CsvSeparator) + 1)
                        cmdItem = itemGroupCmd.SubItems.Add(groupCmd.Substring(0, groupCmd.IndexOf(CsvSeparator)))
                    Next

                    ' Everything after the fifth separator becomes the last sub-item, including
                    ' any further separators.
                    cmdItem = itemGroupCmd.SubItems.Add(groupCmd.Substring(groupCmd.IndexOf(CsvSeparator) + 1))
                    groupCmd = objStreamReader.ReadLine()
                End While
                objStreamReader.Close()
            Catch Ex As Exception
                ' Closes the file if it was opened before the failure.
                If objStreamReader IsNot Nothing Then objStreamReader.Close()
                MessageBox.Show(Ex.ToString)
            End Try
            SequenceGroupCommand()
        End If

    End Sub

#End Region
End Class
