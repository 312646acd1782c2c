Imports System.Threading

''' <summary>
''' The emulator's raw-frame, GetReg, scan, register-list and DVID buttons. Every SVID frame is
''' built like the SetVID/SetPS frames in SvidDFEmulator.SetCommands.vb: start bits, 4-bit address, 5-bit
''' command, 8-bit payload, parity and end bits in FpgaTxFrame bytes 2, 1, 0, sent with
''' WriteFpgaFrame, FIFO register 14, speed register 15 and start register 10, and read back
''' with ReadFpgaRxData. Each frame returns two bytes: ACK in bits 7:6 of the first, the 8-bit
''' data in bits 5:0 of the first and 7:6 of the second.
''' </summary>
Partial Public Class SvidDFEmulator

    Private WithEvents tmrDvid As New System.Windows.Forms.Timer
    Private dvidSecond As Boolean

    Private ReadOnly svidCommandNames() As String = {"Extended", "SetVID Fast", "SetVID Slow", "SetVID Decay", "SetPS", _
                                                     "SetRegADR", "SetRegDAT", "GetReg"}

    ''' <summary>
    ''' Fills FpgaTxFrame row as one SVID frame that tracks one reply byte. startBits and endBits
    ''' are the 3-bit fields around the frame; badParity sends the wrong parity bit.
    ''' </summary>
    Friend Shared Sub SetSvidFrame(ByVal row As Integer, ByVal address As Integer, ByVal command As Integer, ByVal payload As Integer, _
                             Optional ByVal startBits As Integer = 2, Optional ByVal endBits As Integer = 3, Optional ByVal badParity As Boolean = False)
        Dim addrStr As String = Int2Bin(address, 4)
        Dim cmdStr As String = Int2Bin(command, 5)
        Dim dataStr As String = Int2Bin(payload, 8)
        Dim parity As String = CalcSvidParity(addrStr & cmdStr & dataStr)
        If badParity Then parity = If(parity = "1", "0", "1")
        FpgaTxFrame(row, 2) = CByte(Bin2Int(Int2Bin(startBits, 3) & addrStr & cmdStr.Substring(0, 1), False))
        FpgaTxFrame(row, 1) = CByte(Bin2Int(cmdStr.Substring(1, 4) & dataStr.Substring(0, 4), False))
        FpgaTxFrame(row, 0) = CByte(Bin2Int(dataStr.Substring(4, 4) & parity & Int2Bin(endBits, 3), False))
        FpgaTxFrame(row, 3) = 4
        FpgaTxFrame(row, 4) = &H0
        FpgaTxFrame(row, 5) = &H0
        FpgaTxFrame(row, 6) = &H9C
        FpgaTxFrame(row, 7) = &H0
        FpgaTxFrame(row, 8) = &H1
    End Sub

    ''' <summary>
    ''' Sends the first noFrame rows of FpgaTxFrame as one transaction and reads the reply into
    ''' FpgaRxData. Returns the summed status (0 = every step succeeded).
    ''' </summary>
    Public Function SendSvidFrames(ByVal noFrame As Integer) As Integer
        Dim tmpErr As Integer
        tmpErr = WriteFpgaFrame(noFrame)
        Thread.Sleep(5)
        tmpErr += WriteFpgaReg(14, noFrame - 1)
        Thread.Sleep(5)
        If rad25MHz.Checked Then
            tmpErr += WriteFpgaReg(15, &H0)
        Else
            tmpErr += WriteFpgaReg(15, &H10)
        End If
        tmpErr += WriteFpgaReg(10, &H1)
        Thread.Sleep(5)
        tmpErr += ReadFpgaRxData()
        If tmpErr <> 0 Then
            tssMessage.Text = "Check USB cable connections"
            tssMessage.ForeColor = Color.Red
        End If
        Return tmpErr
    End Function

    Private Function RxAck(ByVal frame As Integer) As String
        Return Int2Bin(FpgaRxData(frame * 2), 8).Substring(0, 2)
    End Function

    Private Function RxData(ByVal frame As Integer) As Integer
        Return Bin2Int(Int2Bin(FpgaRxData(frame * 2), 8).Substring(2, 6) & Int2Bin(FpgaRxData(frame * 2 + 1), 8).Substring(0, 2), False)
    End Function

    Private Function SelectedLoopAddress() As Integer
        Return If(radLoop1Svid.Checked, CInt(nudLoop1SvidAddress.Value), CInt(nudLoop2SvidAddress.Value))
    End Function

    ''' <summary>
    ''' GetReg (07h) of one register at an SVID address. Returns the register value, or -1 when
    ''' the transfer failed or the VR answered with no ACK (11b).
    ''' </summary>
    Public Function SvidGetReg(ByVal address As Integer, ByVal register As Integer) As Integer
        SetSvidFrame(0, address, 7, register)
        If SendSvidFrames(1) <> 0 OrElse RxAck(0) = "11" Then Return -1
        Return RxData(0)
    End Function

#Region "Raw frame"

    Private Sub UpdateSvidFrame(ByVal sender As Object, ByVal e As EventArgs) Handles nudSvidCommand.ValueChanged, nudSvidPayload.ValueChanged, _
                                                                                    nudSvidStart.ValueChanged, nudSvidEnd.ValueChanged, nudSvidAddress.ValueChanged
        Dim command As Integer = CInt(nudSvidCommand.Value)
        lblSvidCmd.Text = If(command < svidCommandNames.Length, svidCommandNames(command), "Reserved")
        lblPayload.Text = "0x" & Hex(CInt(nudSvidPayload.Value)).PadLeft(2, "0"c)
    End Sub

    ''' <summary>
    ''' Toggles between even parity (E, the correct bit) and odd parity (O, a parity error).
    ''' </summary>
    Private Sub lblSvidParity_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lblSvidParity.Click
        lblSvidParity.Text = If(lblSvidParity.Text = "E", "O", "E")
    End Sub

    Private Sub btnSendSvidFrame_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSendSvidFrame.Click
        If Not UsbOk Or tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        SetSvidFrame(0, CInt(nudSvidAddress.Value), CInt(nudSvidCommand.Value), CInt(nudSvidPayload.Value), _
                     CInt(nudSvidStart.Value), CInt(nudSvidEnd.Value), lblSvidParity.Text = "O")
        If SendSvidFrames(1) = 0 Then
            lblSvidRxAck.Text = RxAck(0)
            lblSvidRxData.Text = "0x" & Hex(RxData(0)).PadLeft(2, "0"c)
        End If
        tssMessage.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Reads the FPGA reply buffer again and shows the last frame sent with its answer.
    ''' </summary>
    Private Sub btnLastCommand_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnLastCommand.Click
        If Not UsbOk Then Exit Sub
        If ReadFpgaRxData() <> 0 Then Exit Sub
        Dim frameBits As String = Int2Bin(FpgaTxFrame(0, 2), 8) & Int2Bin(FpgaTxFrame(0, 1), 8)
        lblLcAddress.Text = "0x" & Hex(Bin2Int(frameBits.Substring(3, 4), False))
        lblLcCommand.Text = "0x" & Hex(Bin2Int(frameBits.Substring(7, 5), False)).PadLeft(2, "0"c)
        lblLcACK.Text = RxAck(0)
        lblLcRxData.Text = "0x" & Hex(RxData(0)).PadLeft(2, "0"c)
    End Sub

#End Region

#Region "Registers and scan"

    Private Sub btnGetReg_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnGetReg.Click
        If Not UsbOk Or tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        Dim value As Integer = SvidGetReg(SelectedLoopAddress(), CInt("&H" & txtGetRegAddr.Text))
        txtGetRegData.Text = If(value < 0, "--", Hex(value).PadLeft(2, "0"c))
        tssMessage.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Sends GetReg 00h to SVID addresses 0 to 13 and lists those that answer.
    ''' </summary>
    Private Sub btnScanSvidBus_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnScanSvidBus.Click
        If Not UsbOk Or tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        txtScanSvidBus.Text = ""
        For address As Integer = 0 To 13
            If SvidGetReg(address, 0) >= 0 Then txtScanSvidBus.AppendText("0x" & Hex(address) & vbCrLf)
        Next
        tssMessage.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Reads SVID registers 00h to 3Fh of both loop addresses into the list.
    ''' </summary>
    Private Sub btnReadSvidRegister_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReadSvidRegister.Click
        If Not UsbOk Or tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        noRegister = 64
        ReDim lvwSvidItem(noRegister - 1, 6)
        lvwSvid.Items.Clear()
        For reg As Integer = 0 To noRegister - 1
            Dim value1 As Integer = SvidGetReg(CInt(nudLoop1SvidAddress.Value), reg)
            Dim value2 As Integer = SvidGetReg(CInt(nudLoop2SvidAddress.Value), reg)
            lvwSvidItem(reg, 0) = Hex(reg).PadLeft(2, "0"c)
            lvwSvidItem(reg, 1) = "GetReg"
            lvwSvidItem(reg, 2) = If(value1 < 0, "--", Hex(value1).PadLeft(2, "0"c))
            lvwSvidItem(reg, 3) = If(value1 < 0, "", value1.ToString)
            lvwSvidItem(reg, 4) = If(value2 < 0, "--", Hex(value2).PadLeft(2, "0"c))
            lvwSvidItem(reg, 5) = If(value2 < 0, "", value2.ToString)
            lvwSvidItem(reg, 6) = If(value1 < 0 And value2 < 0, "no answer", "")
            Dim item As ListViewItem = lvwSvid.Items.Add(lvwSvidItem(reg, 0))
            For col As Integer = 1 To 6
                item.SubItems.Add(lvwSvidItem(reg, col))
            Next
        Next
        tssMessage.BackColor = Color.White
    End Sub

#End Region

#Region "DVID"

    Private Sub nudDvidVid_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nudDvidVid1.ValueChanged, nudDvidVid2.ValueChanged
        Dim nud As NumericUpDown = CType(sender, NumericUpDown)
        Dim lblVoltage As Label = If(nud Is nudDvidVid1, lblDvidVoltage1, lblDvidVoltage2)
        Dim lblHex As Label = If(nud Is nudDvidVid1, lblDvidVidHex1, lblDvidVidHex2)
        Dim voltage As Single = 0
        If nud.Value > 0 Then
            voltage = CSng(CDbl(nud.Value - 1) * 0.005 + 0.25)
            If VR1256Mode Then voltage *= 2
        End If
        lblVoltage.Text = Format(voltage, "0.000") & " V"
        lblHex.Text = "0x" & Hex(CInt(nud.Value)).PadLeft(2, "0"c)
    End Sub

    ''' <summary>
    ''' SetPS takes the power state; the SetVID choices take the VID.
    ''' </summary>
    Private Sub radDvid_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles radDvidFast1.CheckedChanged, radDvidSlow1.CheckedChanged, _
            radDvidDecay1.CheckedChanged, radDvidPS1.CheckedChanged, radDvidFast2.CheckedChanged, radDvidSlow2.CheckedChanged, _
            radDvidDecay2.CheckedChanged, radDvidPS2.CheckedChanged
        nudDvidPS1.Enabled = radDvidPS1.Checked
        nudDvidVid1.Enabled = Not radDvidPS1.Checked
        nudDvidPS2.Enabled = radDvidPS2.Checked
        nudDvidVid2.Enabled = Not radDvidPS2.Checked
    End Sub

    ''' <summary>
    ''' Fills FpgaTxFrame row with DVID command 1 or 2 as its group sets it.
    ''' </summary>
    Private Sub SetDvidFrame(ByVal row As Integer, ByVal second As Boolean)
        Dim address As Integer = CInt(If(second, nudDvidAddress2.Value, nudDvidAddress1.Value))
        Dim command As Integer
        Dim payload As Integer
        If If(second, radDvidPS2.Checked, radDvidPS1.Checked) Then
            command = 4
            payload = CInt(If(second, nudDvidPS2.Value, nudDvidPS1.Value))
        Else
            If If(second, radDvidFast2.Checked, radDvidFast1.Checked) Then
                command = 1
            ElseIf If(second, radDvidSlow2.Checked, radDvidSlow1.Checked) Then
                command = 2
            Else
                command = 3
            End If
            payload = CInt(If(second, nudDvidVid2.Value, nudDvidVid1.Value))
        End If
        SetSvidFrame(row, address, command, payload)
    End Sub

    ''' <summary>
    ''' Sends command 1 and command 2 back to back in one transaction.
    ''' </summary>
    Private Sub btnDvidB2B_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDvidB2B.Click
        If Not UsbOk Or tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        SetDvidFrame(0, False)
        SetDvidFrame(1, True)
        SendSvidFrames(2)
        tssMessage.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' Alternates command 1 and command 2 at the rate chosen (transitions per second; the host
    ''' timer allows at most one per millisecond).
    ''' </summary>
    Private Sub btnDvidOn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDvidOn.Click
        If Not UsbOk Then Exit Sub
        Dim rate As Double = Val(cboDvidRate.Text.Replace(" K", "000").Replace("K", "000"))
        If rate <= 0 Then rate = 100
        tmrDvid.Interval = Math.Max(1, CInt(1000 / rate))
        dvidSecond = False
        tmrDvid.Start()
        tssMessage.Text = "DVID on"
    End Sub

    Private Sub btnDvidOff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDvidOff.Click
        tmrDvid.Stop()
        tssMessage.Text = "DVID off"
    End Sub

    Private Sub tmrDvid_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrDvid.Tick
        If tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        SetDvidFrame(0, dvidSecond)
        If SendSvidFrames(1) <> 0 Then tmrDvid.Stop()
        dvidSecond = Not dvidSecond
        tssMessage.BackColor = Color.White
    End Sub

    Private Sub SvidDFEmulator_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        tmrDvid.Stop()
    End Sub

#End Region

End Class
