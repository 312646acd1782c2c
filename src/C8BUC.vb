''' <summary>
''' Shows a device's output voltage, either from raw bytes pushed in through UpdateUC or from a word
''' read on demand with command &amp;H8B, and fills a help box with text that depends on the device
''' family. Both paths turn the raw count into volts as count × 2^exponent. The exponent is fixed at
''' -8 for one group of families and otherwise comes from the low five bits of the loop's cached
''' VOUT_MODE byte. The exponent field is shared, so a family matched by neither case reuses
''' whatever exponent the last conversion left.
''' </summary>
Public Class C8BUC
    'This command returns the output voltage in volts. 
    'The two data bytes are formatted in the Linear Data format in 2 byte, unsigned binary

    Dim exponent As Single

    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            Dim index As Integer
            Dim vout As Integer = 0

            ' Bytes are little-endian: index 0 weighs 1 and index 1 weighs 256, so {&H00, &H0C}
            ' gives 3072, which shows as 12.000 V with exponent -8.
            For index = 0 To value.Length - 1
                vout += value(index) * (256 ^ index)
            Next index
            Select Case Device(SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    exponent = -8
                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "Evsanor", "Baxter", "Rocky", "RockyR2", "Comanche", "Salem", "M2"
                    Dim lsubIndex As Integer = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_MODE")
                    Dim Readstr As String = Byte2Bin(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(lsubIndex, 1))
                    ' Dropping the top three bits leaves VOUT_MODE's five-bit signed exponent for
                    ' Sbin2Sng to convert.
                    Readstr = Readstr.Substring(3)
                    exponent = Sbin2Sng(Readstr)
            End Select
            lblVout.Text = Format(vout * (2 ^ exponent), "#0.000") & " V"

            ' Clears the status icon, since this value did not come from a button read.
            picRead.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim dataBuffer(1) As Byte
        Dim vout As Integer
        Dim DeviceAddress As Byte

        ' Doubling shifts the 7-bit PMBus address into the 8-bit form passed to pmbReadWord.
        DeviceAddress = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing

        dataBuffer = pmbReadWord(DeviceAddress, &H8B)
        ' The low byte comes first in the returned buffer; the value is computed before UsbError
        ' is checked but shown only on success.
        vout = dataBuffer(1) * 256 + dataBuffer(0)
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            Select Case Device(SelectedDeviceIndex).Family
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    exponent = -8
                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Baxter", "Rocky", "RockyR2", "Comanche", "Salem", "M2"
                    Dim lsubIndex As Integer = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_MODE")
                    Dim Readstr As String = Byte2Bin(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(lsubIndex, 1))
                    Readstr = Readstr.Substring(3)
                    exponent = Sbin2Sng(Readstr)
            End Select
            lblVout.Text = Format(vout * (2 ^ exponent), "#0.000") & " V"
        Else
            picRead.Image = My.Resources.Close
        End If
       
    End Sub

    Public Sub CustomizeUC()
        txtHelp.Clear()
        Select Case Device(SelectedDeviceIndex).Family
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Rocky", "RockyR2"
                AppendRegularText(txtHelp, "The READ_VOUT command returns the output voltage in volts. The two data bytes are formatted in the Linear Data format, with the exponent determined by VOUT_MODE.")
            Case "Baxter", "Salem"
                AppendRegularText(txtHelp, "The READ_VOUT command returns the output voltage in volts, with a resolution of 1/256 V. The two data bytes are formatted in the Linear Data format, with the exponent determined by VOUT_MODE.")
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                AppendRegularText(txtHelp, "The READ_VOUT command returns the output voltage in volts, with an effective resolution of 1/256 V. The two data bytes are formatted in the Linear Data format, 16 bit unsigned binary with the exponent fixed at -8." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "This voltage is calculated in Manhattan by multiplying the voltage at the sense pin by 1/Vout_Scale_Loop.")
        
        End Select
        ' A family not listed above leaves the help box empty.
        txtHelp.ReadOnly = True
    End Sub
End Class
