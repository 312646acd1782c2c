''' <summary>
''' Shows the input power of the selected PMBus loop by decoding a two-byte word as a 5-bit exponent
''' and an 11-bit mantissa and printing mantissa × 2^exponent in watts. The reading reaches lblVout
''' either pushed through UpdateUC or read by btnRead_Click with pmbReadWord. Both paths use the
''' same decoding and the same picRead status icon. On Load, txtHelp gets generic help, and
''' CustomizeUC replaces it with text picked by the selected device's Family, checking a Rocky
''' driver register and giving AcadieR0 a range of its own.
''' </summary>
Public Class C97UC
    Public WriteOnly Property UpdateUC As Byte()
        Set(ByVal value As Byte())
            Dim Value1 As String
            Dim Value2 As String
            Dim tmp As String

            ' The high byte value(1) comes first, so the 5 leading characters are the exponent and
            ' the remainder is the mantissa. A value array shorter than two elements throws here.
            tmp = Byte2Bin(value(1)) & Byte2Bin(value(0))
            Value2 = tmp.Substring(5)
            Value1 = tmp.Substring(0, 5)

            ' Suppose value(0) is &H20 and value(1) is &HD3. Then the exponent bits are 11010 and
            ' the mantissa bits are 01100100000. Read as two's complement, these give -6 and 800,
            ' so the label shows 800 × 2^-6 = "12.500 W". The "##0.000" format always keeps three
            ' decimals.
            lblVout.Text = Format(Sbin2Sng(Value2) * 2 ^ Sbin2Sng(Value1), "##0.000") & " W"
            ' Clears the status icon, because this value did not come from the button's own read.
            picRead.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click
        Dim value(1) As Byte
        Dim i2c_address As Byte
        Dim Value1 As String
        Dim Value2 As String
        Dim tmp As String

        ' Doubling shifts the 7-bit PMBus address into the upper seven bits of the I2C address
        ' byte.
        i2c_address = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        ' 151 is 0x97, the PMBus READ_PIN command code.
        value = pmbReadWord(i2c_address, 151)

        ' Success depends only on UsbError as it stands after the read. A failed read leaves the
        ' last displayed power in place.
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

    Private Sub C97UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtHelp.Clear()
        AppendRegularText(txtHelp, "The READ_PIN is a read only command that returns the input power, in watts, of the device.The two data bytes are formatted in the 11 Bit Linear Data format.")
    End Sub

    Public Sub CustomizeUC()
        txtHelp.Clear()
        ' If the Family matches none of these cases, txtHelp stays cleared.
        Select Case Device(SelectedDeviceIndex).Family
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                AppendRegularText(txtHelp, "The READ_PIN command returns the output power, in watts, of the device. The two data bytes are formatted in the Linear Data format.")
            Case "Baxter", "Salem"
                AppendRegularText(txtHelp, "The READ_PIN is a read only command that returns the output power, in watts, of the device. The two data bytes are formatted in the 11 Bit Linear Data format. Resolution is 1/2W.")
            Case "Rocky", "RockyR2"
                Dim value1 As Boolean
                ' The stored L0_INTERNAL_DRIVER register value decides whether the internal-driver
                ' or external-driver switcher range is described.
                value1 = Int2Bln(GetWordRegisterValue(SelectedDeviceIndex, Rocky.L0_INTERNAL_DRIVER))
                If value1 Then      'internal driver
                    AppendRegularText(txtHelp, "The READ_PIN is a read only command that returns the output power, in watts, of the device." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For switchers with an internal driver, the range is 0 to 31.96875W, the resolution is 0.03125W with an exponent of -5." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For the LDO the range is 0 to 15.984375W, the resolution is 0.015625W with an exponent of -6.")
                Else                'external driver
                    AppendRegularText(txtHelp, "The READ_PIN is a read only command that returns the output power, in watts, of the device." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For switchers with an external driver, the range is 0 to 255.75W, the resolution is 0.25W with an exponent of -2." & vbCrLf & vbCrLf)
                    AppendRegularText(txtHelp, "For the LDO the range is 0 to 15.984375W, the resolution is 0.015625W with an exponent of -6.")
                End If
            Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0"
                AppendRegularText(txtHelp, "The READ_PIN is a read only command that returns the output power, in watts, of the device. The range is 0 to 511W, and the resolution is 0.5W.")
            ' AcadieR0 is split from the other Acadia families because its stated range and
            ' resolution differ.
            Case "AcadieR0"
                AppendRegularText(txtHelp, "The READ_PIN is a read only command that returns the output power, in watts, of the device. The range is 0 to 1023W, and the resolution is 1W.")
        End Select

        ' txtHelp becomes read-only only once CustomizeUC has run.
        txtHelp.ReadOnly = True
    End Sub

End Class
