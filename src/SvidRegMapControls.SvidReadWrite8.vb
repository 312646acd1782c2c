Partial Public Class SvidRegMapControls
    Inherits System.Windows.Forms.Form

    Private Sub btnSvidRead_Click(sender As System.Object, e As System.EventArgs) Handles btnSvidRead.Click
        Dim rtncode As Integer
        Dim regAddr As String = String.Empty
        Dim regDataBin As String = String.Empty
        Dim regDataInt As Integer

        ' Padding guarantees at least two data digits and four address digits, because the read
        ' and write helpers take Substring(2, 2) of the address. Input is padded but never
        ' trimmed, so longer text passes through unchanged.
        txtByteData.Text = txtByteData.Text.ToUpper().PadLeft(2, "0")
        txtByteAddress.Text = txtByteAddress.Text.ToUpper().PadLeft(4, "0")
        rtncode = 0

        If MainForm.tssMessage.BackColor <> Color.Orange Then
            MainForm.tssMessage.BackColor = Color.Orange
            If UsbOk = True Then
                'represents 8 bit register read because their traffic is only 20bits
                If cboDeviceFamily.SelectedIndex = 0 Or cboDeviceFamily.SelectedIndex = 1 Then
                    rtncode = SvidReadReg8(txtByteAddress.Text)
                    If rtncode = 0 Then
                        ' The read value is characters 2–7 of byte 4's eight-character string
                        ' followed by characters 0–1 of byte 5's. For example, "001101" & "10"
                        ' gives "00110110". The 16-bit path does the same with bytes 8 and 9.
                        regAddr = Int2Bin(FpgaRxData(4), 8).Substring(2, 6)
                        regDataBin = regAddr & Int2Bin(FpgaRxData(5), 8).Substring(0, 2)
                        txtByteData.Text = Bin2Hex(regDataBin)

                        'update live device
                        regDataInt = Hex2Int(txtByteAddress.Text)
                        ' The bus frame carries only the low address byte (characters 2–3), but
                        ' the stored image is indexed by the full four-digit address. For example,
                        ' 012C and 002C reach the same device register but different buffer slots.
                        Device(SelectedDeviceIndex).Buffer(regDataInt) = txtByteData.Text

                        'update status
                        MainForm.tssMessage.Text = "Ready"
                        MainForm.tssMessage.ForeColor = Color.Black
                    Else
                        MainForm.tssMessage.Text = "Check USB"
                        MainForm.tssMessage.ForeColor = Color.Red
                    End If

                Else
                    rtncode = SvidReadReg16(txtByteAddress.Text)
                    If rtncode = 0 Then
                        regAddr = Int2Bin(FpgaRxData(8), 8).Substring(2, 6)
                        regDataBin = regAddr & Int2Bin(FpgaRxData(9), 8).Substring(0, 2)
                        txtByteData.Text = Bin2Hex(regDataBin)

                        'update live device
                        regDataInt = Hex2Int(txtByteAddress.Text)
                        Device(SelectedDeviceIndex).Buffer(regDataInt) = txtByteData.Text

                        'update status
                        MainForm.tssMessage.Text = "Ready"
                        MainForm.tssMessage.ForeColor = Color.Black
                    Else
                        MainForm.tssMessage.Text = "Check USB"
                        MainForm.tssMessage.ForeColor = Color.Red
                    End If

                End If

                If rtncode = 0 Then
                    MainForm.tssMessage.Text = "Ready"
                    MainForm.tssMessage.ForeColor = Color.Black
                Else
                    MainForm.tssMessage.Text = "Check USB"
                    MainForm.tssMessage.ForeColor = Color.Red
                End If

            Else
                MsgBox("SVID GardeTo board is required", MsgBoxStyle.OkOnly)
            End If
            MainForm.tssMessage.BackColor = Color.White
        End If
    End Sub

    Private Sub btnSvidWrite_Click(sender As System.Object, e As System.EventArgs) Handles btnSvidWrite.Click
        Dim rtnCode As Integer

        txtByteData.Text = txtByteData.Text.ToUpper().PadLeft(2, "0")
        txtByteAddress.Text = txtByteAddress.Text.ToUpper().PadLeft(4, "0")
        rtnCode = 0

        If MainForm.tssMessage.BackColor <> Color.Orange Then
            MainForm.tssMessage.BackColor = Color.Orange
            If UsbOk = True Then
                'represents 8 bit register read because their traffic is only 20bits
                If cboDeviceFamily.SelectedIndex = 0 Or cboDeviceFamily.SelectedIndex = 1 Then
                    ' A write does not touch the stored image. Only a read refreshes
                    ' Device(...).Buffer.
                    rtnCode = SvidWriteReg8(txtByteAddress.Text, txtByteData.Text)
                    If rtnCode = 0 Then
                        MainForm.tssMessage.Text = "Ready"
                        MainForm.tssMessage.ForeColor = Color.Black
                    Else
                        MainForm.tssMessage.Text = "Check USB"
                        MainForm.tssMessage.ForeColor = Color.Red
                    End If
                Else
                    rtnCode = SvidWriteReg16(txtByteAddress.Text, txtByteData.Text)
                    If rtnCode = 0 Then
                        MainForm.tssMessage.Text = "Ready"
                        MainForm.tssMessage.ForeColor = Color.Black
                    Else
                        MainForm.tssMessage.Text = "Check USB"
                        MainForm.tssMessage.ForeColor = Color.Red
                    End If
                End If
            Else
                MsgBox("SVID GardeTo board is required", MsgBoxStyle.OkOnly)
            End If
            MainForm.tssMessage.BackColor = Color.White
        End If
    End Sub

    Private Sub btnReadAllRegister_Click(sender As System.Object, e As System.EventArgs) Handles btnReadAllRegister.Click
        Dim rtncode As Integer = -2
        Dim rxIdx As Integer
        Dim regAddr As String = String.Empty
        Dim regDataBin As String = String.Empty
        ' This overwrites any earlier file on the desktop. It is opened outside the Try, so a
        ' failure to open it escapes this handler.
        Dim writer As New IO.StreamWriter(FileIO.SpecialDirectories.Desktop & "\Mismatched_Registers.txt")

        Try
            ' This walks addresses 0000–0FFF, through the 8-bit or 16-bit read that the family
            ' selection calls for.
            For i = 0 To 4095
                ' The busy check runs per address. Any address reached while the flag is orange is
                ' skipped silently and never logged. With no board, the message box appears once
                ' and the run stops.
                If MainForm.tssMessage.BackColor <> Color.Orange Then
                    MainForm.tssMessage.BackColor = Color.Orange
                    If UsbOk = True Then
                        ' For example, i = 300 gives address "012C".
                        If cboDeviceFamily.SelectedIndex = 0 Or cboDeviceFamily.SelectedIndex = 1 Then
                            rtncode = SvidReadReg8(Bin2Hex(Int2Bin(i, 16)).ToString().PadLeft(4, "0"))
                            rxIdx = 4
                        Else
                            rtncode = SvidReadReg16(Bin2Hex(Int2Bin(i, 16)).ToString().PadLeft(4, "0"))
                            rxIdx = 8
                        End If
                        If rtncode = 0 Then
                            regAddr = Int2Bin(FpgaRxData(rxIdx), 8).Substring(2, 6)
                            regDataBin = regAddr & Int2Bin(FpgaRxData(rxIdx + 1), 8).Substring(0, 2)
                            txtByteData.Text = Bin2Hex(regDataBin)
                            txtByteAddress.Text = Bin2Hex(Int2Bin(i, 16)).ToString().PadLeft(4, "0")
                            ' This is a string comparison, so the stored image must hold the same
                            ' upper-case two-digit form that Bin2Hex produces. A value stored as
                            ' "0a" or "A" counts as a mismatch.
                            If txtByteData.Text <> Device(SelectedDeviceIndex).Buffer(Hex2Int(txtByteAddress.Text)) Then
                                writer.WriteLine("Register " & Hex(i).PadLeft(4, "0") & " value did not match! Expected: " & Device(SelectedDeviceIndex).Buffer(Hex2Int(txtByteAddress.Text)) & ". Received: " & txtByteData.Text)
                            End If
                            MainForm.tssMessage.Text = "Ready"
                            MainForm.tssMessage.ForeColor = Color.Black
                        Else
                            writer.WriteLine("Register " & Hex(i).PadLeft(4, "0") & " could not be read.")
                            MainForm.tssMessage.Text = "Check USB"
                            MainForm.tssMessage.ForeColor = Color.Red
                        End If
                    Else
                        MsgBox("SVID GardeTo board is required", MsgBoxStyle.OkOnly)
                        MainForm.tssMessage.BackColor = Color.White
                        Exit For
                    End If
                    MainForm.tssMessage.BackColor = Color.White
                End If
            Next
            writer.Close()
        Catch ex As Exception
            MainForm.tssMessage.BackColor = Color.White
            MainForm.tssMessage.Text = "Failure while reading SVID Registers"
            ' Closing here keeps the mismatches logged before the failure. The loop does not
            ' resume.
            writer.Close()
        End Try
    End Sub

    Private Sub btnWriteAllRegister_Click(sender As System.Object, e As System.EventArgs) Handles btnWriteAllRegister.Click
        Dim rtncode As Integer = 0

        If MainForm.tssMessage.BackColor <> Color.Orange Then
            MainForm.tssMessage.BackColor = Color.Orange
            If UsbOk = True Then
                ' Every byte of the device image goes out through the 16-bit write, as Read All
                ' reads them through the 16-bit read.
                For i = 0 To Device(SelectedDeviceIndex).Buffer.Length - 1
                    rtncode = rtncode + SvidWriteReg16(Hex(i).PadLeft(4, "0"), Device(SelectedDeviceIndex).Buffer(i).PadLeft(2, "0"))
                Next
                MainForm.tssMessage.Text = If(rtncode = 0, "Ready", "Check USB")
                MainForm.tssMessage.ForeColor = If(rtncode = 0, Color.Black, Color.Red)
            Else
                MsgBox("SVID GardeTo board is required", MsgBoxStyle.OkOnly)
            End If
            MainForm.tssMessage.BackColor = Color.White
        End If
    End Sub

    Private Sub SVIDReadAllReg8()
    End Sub

    ''' <summary>
    ''' Sends three frames: a preamble, the low address byte, and a trailer. Each packs "010", the
    ''' 4-bit SVID address, the 5-bit command, the 8-bit data, parity and "011" into 3 bytes. It
    ''' returns the sum of the USB step codes, so only 0 means every step succeeded.
    ''' </summary>
    Private Function SvidReadReg8(ByVal regAddress As String) As Integer

        ' The address must be 0–15 to fill exactly four bits. A wider string would push byte 2
        ' past 8 bits.
        Dim processorAddr As String = Int2Bin(nudSvidAddress.Value, 4)
        Dim cmd As String
        Dim data As String
        Dim parity As String
        Dim rtncode As Integer

        'Build USB Data
        '4 bytes followed by 2 bytes of read bytes
        'Frame 0 is: [Byte 2] [Byte 1] [Byte 0]
        'Frame 1 is: [Byte 5] [Byte 4] [Byte 3]


        ''PREAMBLE BYTES
        cmd = "00101" 'Set Vout
        data = "00001111"  'only a preamble for tracking
        ' Parity covers the 17 bits of address, command and data, not the "010" and "011" framing
        ' bits.
        parity = CalcSvidParity(processorAddr & cmd & data)
        'Byte 2:  3b010 + 4b SVID Address, Top bit of 5b Command
        FpgaTxFrame(0, 2) = Bin2Int("010" & processorAddr & cmd.Substring(0, 1), False)
        'Byte 1:  Bottom 4 bits of 5b Command, Top 4 bits of 8b Data
        FpgaTxFrame(0, 1) = Bin2Int(cmd.Substring(1, 4) & data.Substring(0, 4), False)
        'Byte 0:  Bottom 4 bits of 8b Data, parity, 3b011 (HiZ Frame)
        FpgaTxFrame(0, 0) = Bin2Int(data.Substring(4, 4) & parity & "011", False)
        'Write Configuration Byte: Write 3 bytes to Data FIFO
        FpgaTxFrame(0, 3) = 3
        'Don't wait for ALERT_N
        FpgaTxFrame(0, 4) = 0
        'No Pre-Frame Delay
        FpgaTxFrame(0, 5) = 0
        'Track 2 bytes of data to return, (+2 to include ACK)
        FpgaTxFrame(0, 8) = 2
        'Additional 1 byte of ACK trailer
        FpgaTxFrame(0, 7) = 1
        'ACK trailer byte
        FpgaTxFrame(0, 6) = &H9D

        ''PAYLOAD BYTES
        cmd = "00110" 'Read the register
        ' Only the low byte of the four-digit address is sent, so two hex digits give the 8 data
        ' bits.
        data = Hex2Bin(regAddress.Substring(2, 2).ToUpper(), -1) 'Register Address final 8 bit (lower byte)
        parity = CalcSvidParity(processorAddr & cmd & data)
        'Byte 2:  3b010 + 4b SVID Address, Top bit of 5b Command
        FpgaTxFrame(1, 2) = Bin2Int("010" & processorAddr & cmd.Substring(0, 1), False)
        'Byte 1:  Bottom 4 bits of 5b Command, Top 4 bits of 8b Data
        FpgaTxFrame(1, 1) = Bin2Int(cmd.Substring(1, 4) & data.Substring(0, 4), False)
        'Byte 0:  Bottom 4 bits of 8b Data, parity, 3b011 (HiZ Frame)
        FpgaTxFrame(1, 0) = Bin2Int(data.Substring(4, 4) & parity & "011", False)
        'Write Configuration Byte: Write 3 bytes to Data FIFO
        FpgaTxFrame(1, 3) = 3
        'Don't wait for ALERT_N
        FpgaTxFrame(1, 4) = 0
        'No Pre-Frame Delay
        FpgaTxFrame(1, 5) = 0
        'Track 2 bytes of data to return, (+2 to include ACK)
        FpgaTxFrame(1, 8) = 2
        'Additional 1 byte of ACK trailer
        FpgaTxFrame(1, 7) = 1
        'ACK trailer byte
        FpgaTxFrame(1, 6) = &H9D

        ''TRAILER BYTES
        cmd = "00111" 'Trailer
        data = "00001101" 'From specification
        parity = CalcSvidParity(processorAddr & cmd & data)
        'Byte 2:  3b010 + 4b SVID Address, Top bit of 5b Command
        FpgaTxFrame(2, 2) = Bin2Int("010" & processorAddr & cmd.Substring(0, 1), False)
        'Byte 1:  Bottom 4 bits of 5b Command, Top 4 bits of 8b Data
        FpgaTxFrame(2, 1) = Bin2Int(cmd.Substring(1, 4) & data.Substring(0, 4), False)
        'Byte 0:  Bottom 4 bits of 8b Data, parity, 3b011 (HiZ Frame)
        FpgaTxFrame(2, 0) = Bin2Int(data.Substring(4, 4) & parity & "011", False)
        'Write Configuration Byte: Write 3 bytes to Data FIFO
        FpgaTxFrame(2, 3) = 3
        'Don't wait for ALERT_N
        FpgaTxFrame(2, 4) = 0
        'No Pre-Frame Delay
        FpgaTxFrame(2, 5) = 0
        'Track 2 bytes of data to return, (+2 to include ACK)
        FpgaTxFrame(2, 8) = 2
        'Additional 1 byte of ACK trailer
        FpgaTxFrame(2, 7) = 1
        'ACK trailer byte
        FpgaTxFrame(2, 6) = &H9D


        ' The frame count must match the number of rows filled above: three here, four in the
        ' write.
        rtncode = WriteFpgaFrame(3)               'Pass Byte Count into routine
        ' Each step is spaced 5 ms apart, and the order is load frames, clear the FIFO, start,
        ' then read back. A read therefore takes at least 15 ms.
        Threading.Thread.Sleep(5)
        rtncode = rtncode + WriteFpgaReg(14, 2)   'FIFO Clear Pin
        Threading.Thread.Sleep(5)
        rtncode = rtncode + WriteFpgaReg(10, 1)   'Start Send (select all cores)
        Threading.Thread.Sleep(5)
        rtncode = rtncode + ReadFpgaRxData()

        Return rtncode

    End Function

    ''' <summary>
    ''' Sends four frames: a preamble, the low address byte, a second preamble with different data,
    ''' and the data byte. Every frame tracks 1 return byte, has no extra trailer, and uses ACK
    ''' &amp;H9C.
    ''' </summary>
    Private Function SvidWriteReg8(ByVal regAddress As String, regData As String) As Integer

        Dim processorAddr As String = Int2Bin(nudSvidAddress.Value, 4)
        Dim cmd As String
        Dim data As String
        Dim parity As String
        Dim rtncode As Integer

        'Build USB Data
        '4 bytes followed by 2 bytes of read bytes


        ''PREAMBLE BYTES
        cmd = "00101" 'Set Vout
        data = "00001111"  'only a preamble for tracking
        parity = CalcSvidParity(processorAddr & cmd & data)
        'Byte 2:  3b010 + 4b SVID Address, Top bit of 5b Command
        FpgaTxFrame(0, 2) = Bin2Int("010" & processorAddr & cmd.Substring(0, 1), False)
        'Byte 1:  Bottom 4 bits of 5b Command, Top 4 bits of 8b Data
        FpgaTxFrame(0, 1) = Bin2Int(cmd.Substring(1, 4) & data.Substring(0, 4), False)
        'Byte 0:  Bottom 4 bits of 8b Data, parity, 3b011 (HiZ Frame)
        FpgaTxFrame(0, 0) = Bin2Int(data.Substring(4, 4) & parity & "011", False)
        'Write Configuration Byte: Write 4 bytes to Data FIFO
        FpgaTxFrame(0, 3) = 4
        'Don't wait for ALERT_N
        FpgaTxFrame(0, 4) = 0
        'No Pre-Frame Delay
        FpgaTxFrame(0, 5) = 0
        'Track 1 byte of data to return, (+1 to include ACK)
        FpgaTxFrame(0, 8) = 1
        'No Additional ACK trailer
        FpgaTxFrame(0, 7) = 0
        'ACK trailer byte
        FpgaTxFrame(0, 6) = &H9C

        ''PAYLOAD BYTES
        cmd = "00110" 'Set Vout
        data = Hex2Bin(regAddress.Substring(2, 2).ToUpper(), -1) 'Register Address
        parity = CalcSvidParity(processorAddr & cmd & data)
        'Byte 2:  3b010 + 4b SVID Address, Top bit of 5b Command
        FpgaTxFrame(1, 2) = Bin2Int("010" & processorAddr & cmd.Substring(0, 1), False)
        'Byte 1:  Bottom 4 bits of 5b Command, Top 4 bits of 8b Data
        FpgaTxFrame(1, 1) = Bin2Int(cmd.Substring(1, 4) & data.Substring(0, 4), False)
        'Byte 0:  Bottom 4 bits of 8b Data, parity, 3b011 (HiZ Frame)
        FpgaTxFrame(1, 0) = Bin2Int(data.Substring(4, 4) & parity & "011", False)
        'Write Configuration Byte: Write 4 bytes to Data FIFO
        FpgaTxFrame(1, 3) = 4
        'Don't wait for ALERT_N
        FpgaTxFrame(1, 4) = 0
        'No Pre-Frame Delay
        FpgaTxFrame(1, 5) = 0
        'Track 1 byte of data to return, (+1 to include ACK)
        FpgaTxFrame(1, 8) = 1
        'No Additional ACK trailer
        FpgaTxFrame(1, 7) = 0
        'ACK trailer byte
        FpgaTxFrame(1, 6) = &H9C

        cmd = "00101" 'Set Vout
        data = "00001110"  'only a preamble for tracking
        parity = CalcSvidParity(processorAddr & cmd & data)
        'Byte 2:  3b010 + 4b SVID Address, Top bit of 5b Command
        FpgaTxFrame(2, 2) = Bin2Int("010" & processorAddr & cmd.Substring(0, 1), False)
        'Byte 1:  Bottom 4 bits of 5b Command, Top 4 bits of 8b Data
        FpgaTxFrame(2, 1) = Bin2Int(cmd.Substring(1, 4) & data.Substring(0, 4), False)
        'Byte 0:  Bottom 4 bits of 8b Data, parity, 3b011 (HiZ Frame)
        FpgaTxFrame(2, 0) = Bin2Int(data.Substring(4, 4) & parity & "011", False)
        'Write Configuration Byte: Write 4 bytes to Data FIFO
        FpgaTxFrame(2, 3) = 4
        'Don't wait for ALERT_N
        FpgaTxFrame(2, 4) = 0
        'No Pre-Frame Delay
        FpgaTxFrame(2, 5) = 0
        'Track 1 byte of data to return, (+1 to include ACK)
        FpgaTxFrame(2, 8) = 1
        'No Additional ACK trailer
        FpgaTxFrame(2, 7) = 0
        'ACK trailer byte
        FpgaTxFrame(2, 6) = &H9C

        cmd = "00110" 'Write Data
        ' regData must be exactly two hex digits to yield 8 bits. The caller pads to two digits
        ' but does not trim longer input.
        data = Hex2Bin(regData.ToUpper(), -1) 'Register Data
        parity = CalcSvidParity(processorAddr & cmd & data)
        'Byte 2:  3b010 + 4b SVID Address, Top bit of 5b Command
        FpgaTxFrame(3, 2) = Bin2Int("010" & processorAddr & cmd.Substring(0, 1), False)
        'Byte 1:  Bottom 4 bits of 5b Command, Top 4 bits of 8b Data
        FpgaTxFrame(3, 1) = Bin2Int(cmd.Substring(1, 4) & data.Substring(0, 4), False)
        'Byte 0:  Bottom 4 bits of 8b Data, parity, 3b011 (HiZ Frame)
        FpgaTxFrame(3, 0) = Bin2Int(data.Substring(4, 4) & parity & "011", False)
        ' Write Configuration Byte: Write 4 bytes to Data FIFO
        FpgaTxFrame(3, 3) = 4
        'Don't wait for ALERT_N
        FpgaTxFrame(3, 4) = 0
        'No Pre-Frame Delay
        FpgaTxFrame(3, 5) = 0
        'Track 1 byte of data to return, (+1 to include ACK)  Data Result
        FpgaTxFrame(3, 8) = 1
        'No Additional ACK trailer
        FpgaTxFrame(3, 7) = 0
        'ACK trailer byte
        FpgaTxFrame(3, 6) = &H9C

        ' The four rows filled above are sent as one transaction.
        rtncode = WriteFpgaFrame(4)               'Pass Byte Count into routine
        Threading.Thread.Sleep(5)
        rtncode = rtncode + WriteFpgaReg(14, 3)   'FIFO Clear Pin
        Threading.Thread.Sleep(5)
        rtncode = rtncode + WriteFpgaReg(10, 1)   'Start Send (select all cores)
        Threading.Thread.Sleep(5)
        rtncode = rtncode + ReadFpgaRxData()

        Return rtncode


    End Function


End Class
