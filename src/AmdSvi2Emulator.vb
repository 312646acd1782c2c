Imports System.Threading

''' <summary>
''' AMD SVI2 master emulator on the SVID002 dongle's FPGA. One SVI2 command is three bytes, first
''' byte first: [VDD select, VDDNB select, 5 reserved bits, PSI0_L], [VID], [PSI1_L, TFN, load-line
''' slope trim (3 bits), offset trim (2 bits), 1 reserved bit]; it is loaded into FpgaTxFrame bytes
''' 2, 1, 0 like an SVID frame and sent with the same register sequence. VID 0 is 1.55 V, each step
''' 6.25 mV lower.
''' </summary>
Public Class AmdSvi2Emulator
    Inherits System.Windows.Forms.Form

    Friend chkVDD As New CheckBox
    Friend chkVDDNB As New CheckBox
    Friend nudVid As New NumericUpDown
    Friend lblVoltage As New Label
    Friend chkPSI0 As New CheckBox
    Friend chkPSI1 As New CheckBox
    Friend chkTFN As New CheckBox
    Friend nudLoadLineTrim As New NumericUpDown
    Friend nudOffsetTrim As New NumericUpDown
    Friend lblReply As New Label
    Private WithEvents btnSend As New Button

    Public Sub New()
        Me.Text = "AMD SVI2 Emulator"
        Me.ClientSize = New Size(330, 230)
        Dim y As Integer = 8
        chkVDD.Text = "VDD"
        chkVDD.Checked = True
        chkVDDNB.Text = "VDDNB"
        AddRow("Domain", y, chkVDD, chkVDDNB)
        nudVid.Maximum = 255
        nudVid.Hexadecimal = True
        AddHandler nudVid.ValueChanged, AddressOf nudVid_ValueChanged
        AddRow("VID (hex)", y, nudVid, lblVoltage)
        chkPSI0.Text = "PSI0_L"
        chkPSI0.Checked = True
        chkPSI1.Text = "PSI1_L"
        chkPSI1.Checked = True
        AddRow("Power state", y, chkPSI0, chkPSI1)
        chkTFN.Text = "TFN"
        AddRow("Telemetry", y, chkTFN)
        nudLoadLineTrim.Maximum = 7
        nudOffsetTrim.Maximum = 3
        AddRow("LL / offset trim", y, nudLoadLineTrim, nudOffsetTrim)
        btnSend.Text = "Send"
        btnSend.Location = New Point(230, y)
        btnSend.Size = New Size(90, 28)
        lblReply.Location = New Point(8, y + 36)
        lblReply.Size = New Size(312, 20)
        Me.Controls.AddRange(New Control() {btnSend, lblReply})
        nudVid_ValueChanged(nudVid, EventArgs.Empty)
    End Sub

    Private Sub AddRow(ByVal caption As String, ByRef y As Integer, ByVal ParamArray controls() As Control)
        Me.Controls.Add(New Label With {.Text = caption, .Location = New Point(8, y + 3), .Size = New Size(110, 20)})
        For i As Integer = 0 To controls.Length - 1
            controls(i).Location = New Point(120 + i * 100, y)
            controls(i).Size = New Size(95, 22)
            Me.Controls.Add(controls(i))
        Next
        y += 30
    End Sub

    Private Sub nudVid_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        lblVoltage.Text = Format(Math.Max(0, 1.55 - CDbl(nudVid.Value) * 0.00625), "0.00000") & " V"
    End Sub

    ''' <summary>
    ''' The three bytes of the SVI2 command the form describes, first byte first.
    ''' </summary>
    Public Function Svi2Frame() As Byte()
        Dim first As Integer = Bln2Byte(chkVDD.Checked) << 7 Or Bln2Byte(chkVDDNB.Checked) << 6 Or Bln2Byte(Not chkPSI0.Checked)
        Dim third As Integer = Bln2Byte(Not chkPSI1.Checked) << 7 Or Bln2Byte(chkTFN.Checked) << 6 Or CInt(nudLoadLineTrim.Value) << 3 Or CInt(nudOffsetTrim.Value) << 1
        Return New Byte() {CByte(first), CByte(nudVid.Value), CByte(third)}
    End Function

    ''' <summary>
    ''' Sends the command and reads the FPGA reply. Returns the summed status (0 = success).
    ''' </summary>
    Public Function SendSvi2() As Integer
        Dim frame() As Byte = Svi2Frame()
        Dim result As Integer
        FpgaTxFrame(0, 2) = frame(0)
        FpgaTxFrame(0, 1) = frame(1)
        FpgaTxFrame(0, 0) = frame(2)
        FpgaTxFrame(0, 3) = 4
        FpgaTxFrame(0, 4) = &H0
        FpgaTxFrame(0, 5) = &H0
        FpgaTxFrame(0, 6) = &H9C
        FpgaTxFrame(0, 7) = &H0
        FpgaTxFrame(0, 8) = &H1
        result = WriteFpgaFrame(1)
        Thread.Sleep(5)
        result += WriteFpgaReg(14, 0)
        Thread.Sleep(5)
        result += WriteFpgaReg(10, &H1)
        Thread.Sleep(5)
        result += ReadFpgaRxData()
        Return result
    End Function

    Private Sub btnSend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSend.Click
        If Not UsbOk Then
            MsgBox("Please connect the SVID002 dongle first.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If SendSvi2() = 0 Then
            lblReply.Text = "Reply: " & Hex(FpgaRxData(0)).PadLeft(2, "0"c) & " " & Hex(FpgaRxData(1)).PadLeft(2, "0"c)
        Else
            lblReply.Text = "Check USB cable connections"
        End If
    End Sub
End Class
