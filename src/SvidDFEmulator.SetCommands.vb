' These form event handlers send SVID commands through an FPGA over USB and show what a VID code
' means. The numeric controls store loop addresses and display each loop's VID as a voltage and as
' hex. Each Set button builds a 24-bit SVID frame from a 4-bit address, a 5-bit command code, an
' 8-bit payload and a parity bit, and places it in row 0 of FpgaTxFrame. It then writes the frame,
' registers 14, 15 and 10, and reads the RX data, always in that order. All four buttons use the
' status strip's orange back color as a shared busy flag.
Imports System.Threading
Partial Public Class SvidDFEmulator
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The Set handlers read the numeric controls directly and do not use this field or
    ''' Loop2SvidAddress.
    ''' </summary>
    Private Sub nudLoop1SvidAddress_ValueChanged(sender As Object, e As EventArgs) Handles nudLoop1SvidAddress.ValueChanged
        Loop1SvidAddress = CInt(nudLoop1SvidAddress.Value)
    End Sub
    Private Sub nudLoop2SvidAddress_ValueChanged(sender As Object, e As EventArgs) Handles nudLoop2SvidAddress.ValueChanged
        Loop2SvidAddress = CInt(nudLoop2SvidAddress.Value)
    End Sub

    Private Sub nudLoop1Vid_ValueChanged(sender As Object, e As EventArgs) Handles nudLoop1Vid.ValueChanged
        Dim tmpSingle As Single
        ' Code 0 is shown as 0 V, because the formula below would give 0.245 V.
        If nudLoop1Vid.Value = 0 Then
            lblLoop1Voltage.Text = "0.000 V"
            lblLoop1VidHex.Text = "0x00"
        Else
            ' Code 1 is 0.250 V and each further step adds 5 mV. For example, code 101 (0x65)
            ' gives 100 × 0.005 + 0.25 = 0.750 V, which VR1256Mode doubles to 1.500 V.
            tmpSingle = CSng(CDbl(nudLoop1Vid.Value - 1) * 0.005 + 0.25)
            If VR1256Mode Then tmpSingle *= 2
            lblLoop1Voltage.Text = Format(tmpSingle, "0.000") & " V"
            ' The hex text comes from the value's 8-bit binary form, so it always has two digits.
            lblLoop1VidHex.Text = "0x" & Bin2Hex(Int2Bin(CInt(nudLoop1Vid.Value), 8))
        End If
    End Sub

    ''' <summary>
    ''' This mirrors the loop 1 handler, but for the loop 2 labels.
    ''' </summary>
    Private Sub nudLoop2Vid_ValueChanged(sender As Object, e As EventArgs) Handles nudLoop2Vid.ValueChanged
        Dim tmpSingle As Single
        If nudLoop2Vid.Value = 0 Then
            lblLoop2Voltage.Text = "0.000 V"
            lblLoop2VidHex.Text = "0x00"
        Else
            tmpSingle = CSng(CDbl(nudLoop2Vid.Value - 1) * 0.005 + 0.25)
            If VR1256Mode Then tmpSingle *= 2
            lblLoop2Voltage.Text = Format(tmpSingle, "0.000") & " V"
            lblLoop2VidHex.Text = "0x" & Bin2Hex(Int2Bin(CInt(nudLoop2Vid.Value), 8))
        End If
    End Sub
    Private Sub btnSetVid_Click(sender As Object, e As EventArgs) Handles btnSetVid.Click
        ' A click while the strip is orange is ignored, so only one command is in flight at a
        ' time. Clicks are also ignored without a USB connection.
        If Not UsbOk Or tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        Dim tmpVidStr, tmpSvidAddr, tmpParity, tmpCmd As String
        Dim tmpErr As Integer
        ' This picks the 5-bit command code: fast is 00001, slow is 00010, and any other choice is
        ' 00011.
        If radSetVidFast.Checked Then
            tmpCmd = "00001"
        ElseIf radSetVidSlow.Checked Then
            tmpCmd = "00010"
        Else
            tmpCmd = "00011"
        End If
        If radLoop1Svid.Checked Then
            tmpSvidAddr = Int2Bin(CInt(nudLoop1SvidAddress.Value), 4)
            tmpVidStr = Int2Bin(CInt(nudLoop1Vid.Value), 8)
        Else
            tmpSvidAddr = Int2Bin(CInt(nudLoop2SvidAddress.Value), 4)
            tmpVidStr = Int2Bin(CInt(nudLoop2Vid.Value), 8)
        End If
        ' Parity covers the 17 bits of address, command and payload, not the leading 010 or the
        ' trailing 011.
        tmpParity = CalcSvidParity(tmpSvidAddr & tmpCmd & tmpVidStr)
        ' The 24 bits are split into three bytes. Byte 2 holds 010, the address and the top
        ' command bit. Byte 1 holds the low four command bits and the high payload nibble. Byte 0
        ' holds the low nibble, the parity bit and 011. For example, address 0, fast and VID 0x65
        ' give byte 2 = 0x40, byte 1 = 0x16, and byte 0 = 0x53 or 0x5B depending on parity.
        FpgaTxFrame(0, 2) = CByte(Bin2Int("010" & tmpSvidAddr & tmpCmd.Substring(0, 1), False))
        FpgaTxFrame(0, 1) = CByte(Bin2Int(tmpCmd.Substring(1, 4) & tmpVidStr.Substring(0, 4), False))
        FpgaTxFrame(0, 0) = CByte(Bin2Int(tmpVidStr.Substring(4, 4) & tmpParity & "011", False))
        ' Bytes 3 through 8 get the same fixed values in every Set handler, so only bytes 0 to 2
        ' vary.
        FpgaTxFrame(0, 3) = 4
        FpgaTxFrame(0, 4) = &H0
        FpgaTxFrame(0, 5) = &H0
        FpgaTxFrame(0, 8) = &H1 'TX Pack Number
        FpgaTxFrame(0, 7) = &H0
        FpgaTxFrame(0, 6) = &H9C
        ' Return codes from every step are added together, and each step runs even if an earlier
        ' one failed. The 5 ms sleeps separate the frame write, the register writes and the read.
        tmpErr = WriteFpgaFrame(1)
        Thread.Sleep(5)
        tmpErr += WriteFpgaReg(14, 0)
        Thread.Sleep(5)
        ' Register 15 gets 0x00 when the 25 MHz option is chosen and 0x10 otherwise.
        If rad25MHz.Checked Then
            tmpErr += WriteFpgaReg(15, &H0)
        Else
            tmpErr += WriteFpgaReg(15, &H10)
        End If
        tmpErr += WriteFpgaReg(10, &H1)
        Thread.Sleep(5)
        tmpErr += ReadFpgaRxData()
        ' Because the codes are summed, a total of -1 shows no message, while -2 or lower does.
        If tmpErr < -1 Then
            tssMessage.Text = "Check USB cable connections"
            tssMessage.ForeColor = Color.Red
        End If
        ' The busy flag is cleared whatever the outcome, so the next click is accepted. An error
        ' text stays on the strip.
        tssMessage.BackColor = Color.White
    End Sub

    Private Sub btnSetPS_Click(sender As Object, e As EventArgs) Handles btnSetPS.Click
        If Not UsbOk Or tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        Dim tmpVidStr, tmpSvidAddr, tmpParity, tmpCmd As String
        Dim tmpErr As Integer
        If radLoop1Svid.Checked Then
            tmpSvidAddr = Int2Bin(CInt(nudLoop1SvidAddress.Value), 4)
        Else
            tmpSvidAddr = Int2Bin(CInt(nudLoop2SvidAddress.Value), 4)
        End If
        ' Command 00100 takes its payload from nudSvidPS; the rest of the frame and the sequence
        ' match btnSetVid_Click.
        tmpCmd = "00100"
        tmpVidStr = Int2Bin(CInt(nudSvidPS.Value), 8)
        tmpParity = CalcSvidParity(tmpSvidAddr & tmpCmd & tmpVidStr)
        FpgaTxFrame(0, 2) = CByte(Bin2Int("010" & tmpSvidAddr & tmpCmd.Substring(0, 1), False))
        FpgaTxFrame(0, 1) = CByte(Bin2Int(tmpCmd.Substring(1, 4) & tmpVidStr.Substring(0, 4), False))
        FpgaTxFrame(0, 0) = CByte(Bin2Int(tmpVidStr.Substring(4, 4) & tmpParity & "011", False))
        FpgaTxFrame(0, 3) = 4
        FpgaTxFrame(0, 4) = &H0
        FpgaTxFrame(0, 5) = &H0
        FpgaTxFrame(0, 8) = &H1 'TX Pack Number
        FpgaTxFrame(0, 7) = &H0
        FpgaTxFrame(0, 6) = &H9C
        tmpErr = WriteFpgaFrame(1)
        Thread.Sleep(5)
        tmpErr += WriteFpgaReg(14, 0)
        Thread.Sleep(5)
        If rad25MHz.Checked Then
            tmpErr += WriteFpgaReg(15, &H0)
        Else
            tmpErr += WriteFpgaReg(15, &H10)
        End If
        tmpErr += WriteFpgaReg(10, &H1)
        Thread.Sleep(5)
        tmpErr += ReadFpgaRxData()
        If tmpErr < -1 Then
            tssMessage.Text = "Check USB cable connections"
            tssMessage.ForeColor = Color.Red
        End If
        tssMessage.BackColor = Color.White
    End Sub

    Private Sub btnSetRegADR_Click(sender As Object, e As EventArgs) Handles btnSetRegADR.Click
        If Not UsbOk Or tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        Dim tmpVidStr, tmpSvidAddr, tmpParity, tmpCmd As String
        Dim tmpErr As Integer
        If radLoop1Svid.Checked Then
            tmpSvidAddr = Int2Bin(CInt(nudLoop1SvidAddress.Value), 4)
        Else
            tmpSvidAddr = Int2Bin(CInt(nudLoop2SvidAddress.Value), 4)
        End If
        ' Command 00101 takes its payload from hex text in txtSvidADR. One digit gets a leading
        ' zero, and an empty box becomes 00.
        tmpCmd = "00101"
        tmpVidStr = Hex2Bin(txtSvidADR.Text.ToUpper.PadLeft(2, "0"c), -1)
        tmpParity = CalcSvidParity(tmpSvidAddr & tmpCmd & tmpVidStr)
        FpgaTxFrame(0, 2) = CByte(Bin2Int("010" & tmpSvidAddr & tmpCmd.Substring(0, 1), False))
        FpgaTxFrame(0, 1) = CByte(Bin2Int(tmpCmd.Substring(1, 4) & tmpVidStr.Substring(0, 4), False))
        FpgaTxFrame(0, 0) = CByte(Bin2Int(tmpVidStr.Substring(4, 4) & tmpParity & "011", False))
        FpgaTxFrame(0, 3) = 4
        FpgaTxFrame(0, 4) = &H0
        FpgaTxFrame(0, 5) = &H0
        FpgaTxFrame(0, 8) = &H1 'TX Pack Number
        FpgaTxFrame(0, 7) = &H0
        FpgaTxFrame(0, 6) = &H9C
        tmpErr = WriteFpgaFrame(1)
        Thread.Sleep(5)
        tmpErr += WriteFpgaReg(14, 0)
        Thread.Sleep(5)
        If rad25MHz.Checked Then
            tmpErr += WriteFpgaReg(15, &H0)
        Else
            tmpErr += WriteFpgaReg(15, &H10)
        End If
        tmpErr += WriteFpgaReg(10, &H1)
        Thread.Sleep(5)
        tmpErr += ReadFpgaRxData()
        If tmpErr < -1 Then
            tssMessage.Text = "Check USB cable connections"
            tssMessage.ForeColor = Color.Red
        End If
        tssMessage.BackColor = Color.White
    End Sub
    ''' <summary>
    ''' This is the same as btnSetRegADR_Click, except for command 00110 and the txtSvidDAT payload.
    ''' </summary>
    Private Sub btnSetRegDAT_Click(sender As Object, e As EventArgs) Handles btnSetRegDAT.Click
        If Not UsbOk Or tssMessage.BackColor = Color.Orange Then Exit Sub
        tssMessage.BackColor = Color.Orange
        Dim tmpVidStr, tmpSvidAddr, tmpParity, tmpCmd As String
        Dim tmpErr As Integer
        If radLoop1Svid.Checked Then
            tmpSvidAddr = Int2Bin(CInt(nudLoop1SvidAddress.Value), 4)
        Else
            tmpSvidAddr = Int2Bin(CInt(nudLoop2SvidAddress.Value), 4)
        End If
        tmpCmd = "00110"
        ' The hex text is handled as in the ADR handler: upper-cased, padded to two digits, then
        ' turned into payload bits.
        tmpVidStr = Hex2Bin(txtSvidDAT.Text.ToUpper.PadLeft(2, "0"c), -1)
        tmpParity = CalcSvidParity(tmpSvidAddr & tmpCmd & tmpVidStr)
        FpgaTxFrame(0, 2) = CByte(Bin2Int("010" & tmpSvidAddr & tmpCmd.Substring(0, 1), False))
        FpgaTxFrame(0, 1) = CByte(Bin2Int(tmpCmd.Substring(1, 4) & tmpVidStr.Substring(0, 4), False))
        FpgaTxFrame(0, 0) = CByte(Bin2Int(tmpVidStr.Substring(4, 4) & tmpParity & "011", False))
        FpgaTxFrame(0, 3) = 4
        FpgaTxFrame(0, 4) = &H0
        FpgaTxFrame(0, 5) = &H0
        FpgaTxFrame(0, 8) = &H1 'TX Pack Number
        FpgaTxFrame(0, 7) = &H0
        FpgaTxFrame(0, 6) = &H9C
        tmpErr = WriteFpgaFrame(1)
        Thread.Sleep(5)
        tmpErr += WriteFpgaReg(14, 0)
        Thread.Sleep(5)
        If rad25MHz.Checked Then
            tmpErr += WriteFpgaReg(15, &H0)
        Else
            tmpErr += WriteFpgaReg(15, &H10)
        End If
        tmpErr += WriteFpgaReg(10, &H1)
        Thread.Sleep(5)
        tmpErr += ReadFpgaRxData()
        If tmpErr < -1 Then
            tssMessage.Text = "Check USB cable connections"
            tssMessage.ForeColor = Color.Red
        End If
        tssMessage.BackColor = Color.White
    End Sub
End Class
