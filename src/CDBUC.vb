''' <summary>
''' Shows a peak output-voltage reading in volts, either from bytes pushed in through UpdateUC or
''' from a word read from the selected loop when Read is clicked. CustomizeUC fills a read-only help
''' box according to the device family. Both value paths scale a raw unsigned count by 2 raised to
''' the shared exponent field. That exponent is fixed at -8 for the Manhattan families and is taken
''' from the cached VOUT_MODE byte for the Rocky-type families. For a family that matches no case,
''' the exponent left by the previous update is reused, and it is zero before any match.
''' </summary>
Public Class CDBUC

    Dim exponent As Single

    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            Dim dBin As String
            Dim CommandIdx As Integer
            Dim value16 As Integer = 0
            ' Assembles the bytes little-endian with value(0) as the low byte, so {&H00, &H03}
            ' gives 0 + 3 * 256 = 768.
            For i As Integer = 0 To value.Length - 1
                value16 += value(i) * (2 ^ (8 * i))
            Next
            Select Case Device(SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    exponent = -8
                Case "Baxter", "Rocky", "RockyR2"
                    CommandIdx = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_MODE")
                    ' VOUT_MODE comes from the loop's cached read buffer rather than from the
                    ' device, so that buffer must already hold a current VOUT_MODE value.
                    dBin = Byte2Bin(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(CommandIdx))
                    ' If Byte2Bin yields eight characters, dropping the first three leaves the low
                    ' five bits, which Sbin2Sng turns into the exponent.
                    dBin = dBin.Substring(3)
                    exponent = Sbin2Sng(dBin)
            End Select
            ' With exponent -8, the 768 from above shows as 768 / 256 = 3.000 V.
            lblVout.Text = Format(value16 * (2 ^ (exponent)), "#0.000") & " V"
            picRead.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        Dim RawRead(1) As Byte
        ' Doubles the stored address, which shifts it left one bit, before passing it to
        ' pmbReadWord.
        Dim loopaddress As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        Dim Value As String
        Dim dBin As String
        Dim CommandIdx As Integer
        picRead.Image = Nothing
        RawRead = pmbReadWord(loopaddress, READ_VOUT_PEAK)
        ' High byte times 256 plus low byte, kept as a string and converted back to a number
        ' implicitly when it is scaled below.
        Value = CStr(RawRead(1) * 256 + RawRead(0))
        ' UsbError is checked only after the read has run; on failure only the icon changes and
        ' the label keeps its last value.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            Select Case Device(SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    exponent = -8
                Case "Rocky", "RockyR2"
                    CommandIdx = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_MODE")
                    dBin = Byte2Bin(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(CommandIdx))
                    dBin = dBin.Substring(3)
                    exponent = Sbin2Sng(dBin)
            End Select
            lblVout.Text = Format(Value * (2 ^ (exponent)), "#0.000") & " V"
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

    Private Sub CDBUC_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Public Sub CustomizeUC()
        Dim LocalString As String
        txtHelp.Clear()
        LocalString = Device(SelectedDeviceIndex).Family
        Select Case LocalString
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                AppendRegularText(txtHelp, "This is a manufacturer specific command, that continuously records and reports the highest value of Read Vout. It has the same resolution as Read_Vout, i.e., 1/256 V. It has two data bytes are formatted in the Linear Data format, 16 bit unsigned binary with the exponent fixed at -8." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "This value is cleared every time it is read." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "The implication of that is that if a new Vout peak is reached, a single read of MFR_VOUT_PEAK will return the correct value. ")
            Case "Rocky", "RockyR2"
                AppendRegularText(txtHelp, "The MFR_VOUT_PEAK command returns the value of the highest value of VOUT seen by the device since the last read of this command. A second read of MFR_VOUT_PEAK clears the value and returns the current condition. The resolution is defined by the value of VOUT_MODE.")
            ' Other families get an empty help box.
            Case Else

        End Select
        txtHelp.ReadOnly = True
    End Sub


End Class
