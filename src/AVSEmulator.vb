''' <summary>
''' PMBus AVSBus master emulator. A 32-bit master frame is: start code 01, command (00 write and
''' commit, 01 write and hold, 11 read), command group 0, 4-bit data type, 4-bit rail select,
''' 16-bit data and a 3-bit CRC (x^3 + x + 1, start value 111) over the 29 bits before it. The
''' frame goes out through WriteAvsFrame (FpgaTxFrame bytes 3..0, most significant first) and
''' the slave frame comes back through ReadAvsRxData: ACK (2 bits), 0, status (5 bits), data
''' (16 bits), 5 reserved bits and the CRC.
''' </summary>
Public Class AVSEmulator
    Inherits System.Windows.Forms.Form

    Friend cboCommand As New ComboBox
    Friend cboDataType As New ComboBox
    Friend nudSelect As New NumericUpDown
    Friend txtData As New TextBox
    Friend lblReply As New Label
    Private WithEvents btnSend As New Button

    Private ReadOnly commandCodes() As Integer = {0, 1, 3}
    Private ReadOnly dataTypeCodes() As Integer = {0, 1, 2, 3, 4, 5, 14, 15}

    Public Sub New()
        Me.Text = "AVS Bus Emulator"
        Me.ClientSize = New Size(340, 200)
        cboCommand.DropDownStyle = ComboBoxStyle.DropDownList
        cboCommand.Items.AddRange(New Object() {"Write and commit", "Write and hold", "Read"})
        cboCommand.SelectedIndex = 2
        cboDataType.DropDownStyle = ComboBoxStyle.DropDownList
        cboDataType.Items.AddRange(New Object() {"Target rail voltage", "Vout transition rate", "Rail current", "Rail temperature", _
                                                 "Reset voltage", "Power mode", "AVSBus status", "AVSBus version"})
        cboDataType.SelectedIndex = 0
        nudSelect.Maximum = 15
        txtData.Text = "0000"
        Dim y As Integer = 8
        For Each row As Object() In New Object()() {New Object() {"Command", cboCommand}, New Object() {"Data type", cboDataType}, _
                                                    New Object() {"Rail select", nudSelect}, New Object() {"Data (hex)", txtData}}
            Me.Controls.Add(New Label With {.Text = CStr(row(0)), .Location = New Point(8, y + 3), .Size = New Size(100, 20)})
            CType(row(1), Control).Location = New Point(110, y)
            CType(row(1), Control).Size = New Size(220, 22)
            Me.Controls.Add(CType(row(1), Control))
            y += 30
        Next
        btnSend.Text = "Send"
        btnSend.Location = New Point(240, y)
        btnSend.Size = New Size(90, 28)
        lblReply.Location = New Point(8, y + 36)
        lblReply.Size = New Size(322, 20)
        Me.Controls.AddRange(New Control() {btnSend, lblReply})
    End Sub

    ''' <summary>
    ''' The 3-bit AVSBus CRC of the top 29 bits of frame.
    ''' </summary>
    Public Shared Function AvsCrc(ByVal frame As UInteger) As Integer
        Dim crc As Integer = 7
        For bit As Integer = 31 To 3 Step -1
            Dim feedback As Integer = ((crc >> 2) And 1) Xor CInt((frame >> bit) And 1UI)
            crc = ((crc << 1) And 7) Xor If(feedback = 1, 3, 0)
        Next
        Return crc
    End Function

    ''' <summary>
    ''' The master frame the form describes, CRC included.
    ''' </summary>
    Public Function AvsFrame() As UInteger
        Dim frame As UInteger = 1UI << 30 Or CUInt(commandCodes(cboCommand.SelectedIndex)) << 28 Or _
                                CUInt(dataTypeCodes(cboDataType.SelectedIndex)) << 23 Or CUInt(nudSelect.Value) << 19 Or _
                                CUInt(CInt("&H" & txtData.Text) And &HFFFF) << 3
        Return frame Or CUInt(AvsCrc(frame))
    End Function

    ''' <summary>
    ''' Sends the frame and reads the slave frame into AvsRxData. Returns UsbError (0 = success).
    ''' </summary>
    Public Function SendAvs() As Integer
        Dim frame As UInteger = AvsFrame()
        For i As Integer = 0 To 3
            FpgaTxFrame(0, i) = CByte((frame >> (8 * i)) And &HFFUI)
        Next
        For i As Integer = 4 To 7
            FpgaTxFrame(0, i) = 0
        Next
        If WriteAvsFrame(1) <> 0 Then Return UsbError
        Return ReadAvsRxData(1)
    End Function

    Private Sub btnSend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSend.Click
        If Not UsbOk Then
            MsgBox("Please connect the dongle first.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            If SendAvs() = 0 Then
                Dim reply As UInteger = CUInt(AvsRxData(3)) << 24 Or CUInt(AvsRxData(2)) << 16 Or CUInt(AvsRxData(1)) << 8 Or AvsRxData(0)
                lblReply.Text = "ACK " & Int2Bin(CInt(reply >> 30), 2) & ", status " & Hex(CInt((reply >> 24) And &H1FUI)).PadLeft(2, "0"c) & _
                                ", data " & Hex(CInt((reply >> 8) And &HFFFFUI)).PadLeft(4, "0"c)
            Else
                lblReply.Text = "Check USB cable connections"
            End If
        Catch ex As Exception
            lblReply.Text = "Invalid data: 4 hex digits"
        End Try
    End Sub
End Class
