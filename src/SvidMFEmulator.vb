Imports System.Threading

''' <summary>
''' Intel SVID multi-frame emulator: up to 16 SVID frames (address, command, payload) sent as one
''' transaction through the SVID002 dongle's FPGA, each with its ACK and returned data. The frames
''' are built like the double-frame emulator's (SvidDFEmulator.SetSvidFrame).
''' </summary>
Public Class SvidMFEmulator
    Inherits System.Windows.Forms.Form

    Friend dgvFrames As New DataGridView
    Friend rad25MHz As New RadioButton
    Friend rad50MHz As New RadioButton
    Friend lblStatus As New Label
    Private WithEvents btnSend As New Button

    Public Sub New()
        Me.Text = "SVID Multi Frame Emulator"
        Me.ClientSize = New Size(470, 420)
        dgvFrames.Location = New Point(8, 8)
        dgvFrames.Size = New Size(454, 340)
        dgvFrames.AllowUserToAddRows = True
        ' Each column's name is its header text with the spaces removed, so "Payload (hex)"
        ' becomes "Payload(hex)". The ACK and data columns are read-only because SendFrames fills
        ' them from the reply.
        For Each column As String In New String() {"Address", "Command", "Payload (hex)", "ACK", "Data (hex)"}
            dgvFrames.Columns.Add(column.Replace(" ", ""), column)
        Next
        dgvFrames.Columns(3).ReadOnly = True
        dgvFrames.Columns(4).ReadOnly = True
        rad25MHz.Text = "25 MHz"
        rad25MHz.Checked = True
        rad25MHz.Location = New Point(8, 358)
        rad25MHz.Size = New Size(80, 22)
        rad50MHz.Text = "50 MHz"
        rad50MHz.Location = New Point(96, 358)
        rad50MHz.Size = New Size(80, 22)
        btnSend.Text = "Send Frames"
        btnSend.Location = New Point(342, 354)
        btnSend.Size = New Size(120, 28)
        lblStatus.Location = New Point(8, 392)
        lblStatus.Size = New Size(454, 20)
        Me.Controls.AddRange(New Control() {dgvFrames, rad25MHz, rad50MHz, btnSend, lblStatus})
    End Sub

    ''' <summary>
    ''' Sends the filled rows (at most 16) and writes each frame's ACK and data into the grid.
    ''' Returns the summed status of the transfers (0 = success).
    ''' </summary>
    Public Function SendFrames() As Integer
        Dim noFrame As Integer = 0
        Dim result As Integer
        For Each row As DataGridViewRow In dgvFrames.Rows
            ' Rows past the sixteenth are skipped rather than ending the loop, and the trailing
            ' new-row placeholder is never sent.
            If row.IsNewRow Or noFrame = 16 Then Continue For
            ' The payload text gets a "&H" prefix, so "3A" converts to 58. Text that is not a
            ' number makes the conversion throw, and btnSend_Click reports that as an invalid
            ' frame.
            SvidDFEmulator.SetSvidFrame(noFrame, CInt(row.Cells(0).Value), CInt(row.Cells(1).Value), CInt("&H" & CStr(row.Cells(2).Value)))
            noFrame += 1
        Next
        ' With no filled rows, nothing is written to the FPGA, and 0 is returned as success.
        If noFrame = 0 Then Return 0
        result = WriteFpgaFrame(noFrame)
        Thread.Sleep(5)
        ' Register 14 takes the frame count minus one, so three frames write 2.
        result += WriteFpgaReg(14, noFrame - 1)
        Thread.Sleep(5)
        result += WriteFpgaReg(15, If(rad25MHz.Checked, &H0, &H10))
        result += WriteFpgaReg(10, &H1)
        Thread.Sleep(5)
        result += ReadFpgaRxData()
        If result = 0 Then
            For frame As Integer = 0 To noFrame - 1
                ' Each frame's reply is two bytes at FpgaRxData(2*frame) and
                ' FpgaRxData(2*frame+1), joined into 16 bits. For example, 0x9A and 0x40 give
                ' "1001101001000000". That makes the ACK "10" and the data bits "01101001", shown
                ' as 69.
                Dim bits As String = Int2Bin(FpgaRxData(frame * 2), 8) & Int2Bin(FpgaRxData(frame * 2 + 1), 8)
                ' Rows(frame) is the row that built this frame, because only the trailing new row
                ' is skipped ahead of it.
                dgvFrames.Rows(frame).Cells(3).Value = bits.Substring(0, 2)
                dgvFrames.Rows(frame).Cells(4).Value = Hex(Bin2Int(bits.Substring(2, 8), False)).PadLeft(2, "0"c)
            Next
        End If
        Return result
    End Function

    Private Sub btnSend_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSend.Click
        If Not UsbOk Then
            MsgBox("Please connect the SVID002 dongle first.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Try
            ' Any non-zero summed status shows the cable message.
            lblStatus.Text = If(SendFrames() = 0, "Ready", "Check USB cable connections")
        Catch ex As Exception
            lblStatus.Text = "Invalid frame: address 0-15, command 0-31, payload 00-FF"
        End Try
    End Sub
End Class
