''' <summary>
''' Shows the output power of the selected PMBus loop by decoding a two-byte word as a 5-bit
''' exponent and an 11-bit mantissa and printing mantissa × 2^exponent in watts. A reading reaches
''' lblVout in one of two ways: it is pushed in through UpdateUC, or btnRead_Click fetches it with
''' pmbReadWord. Both paths use the same decoding and share the picRead status icon. On Load,
''' txtHelp gets generic text, and CustomizeUC replaces it with wording chosen by the selected
''' device's Family.
''' </summary>
Public Class C96UC
    Public WriteOnly Property UpdateUC As Byte()
        Set(ByVal value As Byte())
            Dim Value1 As String
            Dim Value2 As String
            Dim tmp As String

            ' The word arrives low byte first, so value(1) goes ahead of value(0) to build a
            ' high-to-low bit string. The first 5 characters become the exponent (Value1) and the
            ' rest become the mantissa (Value2). The value array needs at least two elements, or
            ' the indexing throws.
            tmp = Byte2Bin(value(1)) & Byte2Bin(value(0))
            Value2 = tmp.Substring(5)
            Value1 = tmp.Substring(0, 5)

            ' Suppose value(0) is &HC8 and value(1) is &HF8. Then tmp is 1111100011001000, the
            ' exponent bits are 11111 and the mantissa bits are 00011001000. If Sbin2Sng reads
            ' these as two's complement, they give -1 and 200, so the label shows 200 × 2^-1 =
            ' "100.000 W".
            lblVout.Text = Format(Sbin2Sng(Value2) * 2 ^ Sbin2Sng(Value1), "##0.000") & " W"
            ' Clears any Ok or Close icon left by an earlier button read, so that it is not shown
            ' next to this pushed value.
            picRead.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        Dim value(1) As Byte
        Dim i2c_address As Byte
        Dim Value1 As String
        Dim Value2 As String
        Dim tmp As String

        ' Shifts the 7-bit PMBus address left by one bit to form the I2C address byte, so 0x40
        ' becomes 0x80.
        i2c_address = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        ' 150 is 0x96, the PMBus READ_POUT command code, which returns a two-byte word.
        value = pmbReadWord(i2c_address, 150)

        ' UsbError is taken as the outcome of the read just made. On failure, lblVout keeps its
        ' previous reading and only the icon changes to Close.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            tmp = Byte2Bin(value(1)) & Byte2Bin(value(0))
            Value2 = tmp.Substring(5)
            Value1 = tmp.Substring(0, 5)
            lblVout.Text = Format(Sbin2Sng(Value2) * 2 ^ Sbin2Sng(Value1), "##0.000") & " W"
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

    Private Sub C96UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtHelp.Clear()
        AppendRegularText(txtHelp, "The READ_POUT is a read only command that returns the output power, in watts, of the device.The two data bytes are formatted in the 11 Bit Linear Data format.")
    End Sub

    Public Sub CustomizeUC()
        txtHelp.Clear()
        ' A Family that matches no case leaves txtHelp empty after the Clear above.
        Select Case Device(SelectedDeviceIndex).Family
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                AppendRegularText(txtHelp, "The READ_POUT command returns the output power, in watts, of the device. The two data bytes are formatted in the Linear Data format.")
            Case "Baxter", "Salem"
                AppendRegularText(txtHelp, "The READ_POUT is a read only command that returns the output power, in watts, of the device. The two data bytes are formatted in the 11 Bit Linear Data format. Resolution is 1/2W.")
            Case "Rocky", "RockyR2"
                Dim value1 As Boolean
                ' For Rocky parts, the help text depends on the stored L0_INTERNAL_DRIVER word
                ' converted to a Boolean. True selects the internal-driver ranges.
                value1 = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, Rocky.L0_INTERNAL_DRIVER))
                If value1 Then      'internal driver
                    AppendRegularText(txtHelp, "The READ_POUT is a read only command that returns the output power, in watts, of the device." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For switchers with an internal driver, the range is 0 to 31.96875W, the resolution is 0.03125W with an exponent of -5." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For the LDO the range is 0 to 15.984375W, the resolution is 0.015625W with an exponent of -6.")
                Else                'external driver
                    AppendRegularText(txtHelp, "The READ_POUT is a read only command that returns the output power, in watts, of the device." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For switchers with an external driver, the range is 0 to 255.75W, the resolution is 0.25W with an exponent of -2." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For the LDO the range is 0 to 15.984375W, the resolution is 0.015625W with an exponent of -6.")
                End If
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                AppendRegularText(txtHelp, "The READ_POUT is a read only command that returns the output power, in watts, of the device. The range is 0 to 511W, and the resolution is 0.5W.")
        End Select

        ' ReadOnly is set only here, not in C96UC_Load.
        txtHelp.ReadOnly = True
    End Sub

End Class
