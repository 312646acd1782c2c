''' <summary>
''' Lets the user read and write the PMBus VIN_OFF threshold (command 0x36) of the selected device
''' loop through the numeric box nudVinOff, converting between volts and the two-byte Linear11 word.
''' CustomizeUC sets the box's range, step and decimal places and the help text for each device
''' family, which limits the values the user can enter. A read value arrives through UpdateUC or
''' btnRead, and both decode the word the same way. btnWrite encodes the box value with a
''' family-specific exponent and writes it back, and the two picture boxes show the result of the
''' last operation.
''' </summary>
Public Class C36UC
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal newStatus As Byte())
            Dim exponent, mantissa, linear11 As String

            ' Joins the high byte before the low byte so the word reads most significant bit
            ' first. The first five characters are taken as the exponent and the rest as the
            ' eleven-bit mantissa, as in the Linear11 format.
            linear11 = Byte2Bin(newStatus(1)) + Byte2Bin(newStatus(0))
            mantissa = linear11.Substring(5)
            exponent = linear11.Substring(0, 5)
            ' The value is the mantissa times two to the exponent. For example, a -1 exponent with
            ' mantissa 24 shows 24 × 0.5 = 12 V.
            SetValue(nudVinOff, (Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)))
            ' Clears both status icons so a result from an earlier read or write is not left
            ' showing next to the new value.
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim ReadWord(1) As Byte
        Dim exponent, mantissa, linear11 As String

        ' Multiplies the stored PMBusAddress by two, shifting it left one bit, to form the address
        ' byte given to the read and write helpers.
        Dim pmbusAddress As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        picWrite.Image = Nothing
        ReadWord = pmbReadWord(pmbusAddress, &H36)
        ' UsbError is shared status set by the transfer, and the returned bytes are decoded only
        ' when it is zero.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            linear11 = Byte2Bin(ReadWord(1)) + Byte2Bin(ReadWord(0))
            mantissa = linear11.Substring(5)
            exponent = linear11.Substring(0, 5)
            ' Same decoding as UpdateUC, applied to the word just read.
            SetValue(nudVinOff, (Sbin2Sng(mantissa) * 2 ^ Sbin2Sng(exponent)))
        Else
            picRead.Image = My.Resources.Close
        End If

    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim pmbusAddress As Byte = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        Dim tmp As Integer
        Dim exp, MantissaERROR, mantissa As Single
        Dim mantissaByte, exponentByte As Byte
        picRead.Image = Nothing
        picWrite.Image = Nothing

        Select Case Device(SelectedDeviceIndex).Family
            Case "Rocky", "RockyR2"
                If SelectedLoopIndex < 4 Then 'switcher loops
                    exp = -2
                    ' The mantissa is the volts divided by the 0.25 V step, rounded. For example,
                    ' 12 V gives 48.
                    MantissaERROR = Math.Round(nudVinOff.Value / 2 ^ exp)
                    ' The low eight mantissa bits go in the low data byte, so 48 Mod 256 = 48.
                    mantissaByte = CByte((MantissaERROR Mod 256))
                    ' The high byte holds the exponent bits 11110 (-2 in two's complement)
                    ' followed by the top three mantissa bits. Mantissa 48 adds 48 \ 256 = 0, so
                    ' the byte is 0xF0.
                    exponentByte = Bin2Byte("11110000") + CByte((Math.Round(MantissaERROR) \ 256))
                Else ' LDO loop
                    ' The LDO step is 2^-5 = 0.03125 V. At the 7.96875 V maximum the mantissa is
                    ' 255, giving the data bytes 0xFF and 0xD8 (exponent bits 11011).
                    exp = -5
                    MantissaERROR = Math.Round(nudVinOff.Value / 2 ^ exp)
                    mantissaByte = CByte((MantissaERROR Mod 256))
                    exponentByte = Bin2Byte("11011000") + CByte((Math.Round(MantissaERROR) \ 256))
                End If
            ' These families use the same -2 encoding as the switcher loops. For example, 16 V
            ' gives mantissa 64 and the bytes 0x40 and 0xF0.
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                exp = -2
                MantissaERROR = Math.Round(nudVinOff.Value / 2 ^ exp)
                mantissaByte = CByte((MantissaERROR Mod 256))
                exponentByte = Bin2Byte("11110000") + CByte(Math.Round(MantissaERROR) \ 256)
            Case Else
                ' All other families use exponent -1 (bits 11111) and a 0.5 V step. For example,
                ' 33 V gives mantissa 66 and the bytes 0x42 and 0xF8.
                exp = -1
                MantissaERROR = Math.Round(nudVinOff.Value / 2 ^ exp)
                mantissaByte = CByte((MantissaERROR Mod 256))
                exponentByte = Bin2Byte("11111000") + CByte(Math.Round(MantissaERROR) \ 256)
        End Select
        ' Passes the low byte before the high byte. A zero return is treated as success.
        tmp = pmbWriteWord(pmbusAddress, &H36, mantissaByte, exponentByte)
        If tmp = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If


    End Sub

    Private Sub C36UC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

 
    ''' <summary>
    ''' Each family's maximum, step and decimal places match the resolution btnWrite encodes for it,
    ''' so every box value divides evenly into a mantissa. A family not listed keeps the box's
    ''' current limits and gets an empty help box. AcadieR0 reaches 31.75 V, which is mantissa 127
    ''' at the 0.25 V step.
    ''' </summary>
    Public Sub CustomizeUC()
        txtHelp.Clear()

        Select Case Device(SelectedDeviceIndex).Family

            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"

                nudVinOff.Maximum = 33
                nudVinOff.Increment = 0.5
                nudVinOff.DecimalPlaces = 1

                AppendRegularText(txtHelp, "The VIN_OFF command sets the value of the input voltage PVin, in volts, at which the device is enabled to start power conversion. This command has two data bytes formatted in the Linear Data format. Manhattan supports a resolution of 0.5V for this command, implying that the data word must have an exponent of -1." & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "Thresholds from 0 V to 33 V are supported with 0.5V resolution. Any values higher than 33V will be rejected and result in an invalid data CML fault. Any attempt to set an exponent other than -1 or to set a negative threshold will be rejected and result in an invalid data CML fault.")


            Case "Baxter"

                nudVinOff.Maximum = 15.5
                nudVinOff.Increment = 0.5
                nudVinOff.DecimalPlaces = 1

                AppendRegularText(txtHelp, "The VIN_OFF command sets the value of the input voltage Vin, in volts, at which the device is enabled to start power conversion. This command has two data bytes formatted in the 11 Bit Linear Data format. Baxter only supports an exponent of -1. " & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "Thresholds from 0V to 15.5V are supported with 0.5V resolution. Any values higher than 15.5V will be rejected and result in an invalid data CML fault. Any attempt to set an exponent other than -1 or to set a negative threshold will be rejected and result in an invalid data CML fault.")

            Case "Salem"

                nudVinOff.Maximum = 15.5
                nudVinOff.Increment = 0.5
                nudVinOff.DecimalPlaces = 1

                AppendRegularText(txtHelp, "The VIN_OFF command sets the value of the input voltage Vin, in volts, at which the device is enabled to start power conversion. This command has two data bytes formatted in the 11 Bit Linear Data format. Salem only supports an exponent of -1. " & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "Thresholds from 0V to 15.5V are supported with 0.5V resolution. Any values higher than 15.5V will be rejected and result in an invalid data CML fault. Any attempt to set an exponent other than -1 or to set a negative threshold will be rejected and result in an invalid data CML fault.")

            Case "Rocky", "RockyR2"
                ' The loop index chooses the limits here just as it does in btnWrite, so the two
                ' places must stay in step when loops change.
                If SelectedLoopIndex < 4 Then 'switcher loops
                    nudVinOff.Maximum = 16
                    nudVinOff.Increment = 0.25
                    nudVinOff.DecimalPlaces = 2
                Else 'LDO loop
                    ' 7.96875 V is 255 × 0.03125, the largest value whose mantissa fits in the low
                    ' byte at exponent -5.
                    nudVinOff.Maximum = 7.96875
                    nudVinOff.Increment = 0.03125
                    nudVinOff.DecimalPlaces = 5
                End If

                AppendRegularText(txtHelp, "The VIN_OFF command sets the value of the input voltage Vin, in volts, at which the device is enabled to start power conversion. This command has two data bytes formatted in the 11 Bit Linear Data format." & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "For the switchers, thresholds from 0V to 16V are supported with 0.25V resolution (a -2 exponent). Any values higher than 16V will be rejected and result in an Invalid Data CML fault." & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "For the LDO, thresholds of 0V to 7.96875V are supported with a 31.25mV resolution (a -5 exponent). Any values higher than 7.96875V will be rejected and result in an Invalid Data CML fault." & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "Any attempt to set an exponent other than -2 for the switchers or -5 for the LDO, or to set a negative threshold will be rejected and result in an Invalid Data CML fault.")

            Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "Evsanor"

                nudVinOff.Maximum = 16
                nudVinOff.Increment = 0.25
                nudVinOff.DecimalPlaces = 2

                AppendRegularText(txtHelp, "The VIN_OFF command sets the value of the input voltage Vin, in volts, at which the device is enabled to start power conversion. This command has two data bytes formatted in the 11 Bit Linear Data format." & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "Thresholds from 0V to 16V are supported with 0.25V resolution (a -2 exponent). Any values higher than 16V will be rejected and result in an Invalid Data CML fault." & vbNewLine & vbNewLine)
                AppendBoldText(txtHelp, "Note: Although the accepted range of the command allows setting VIN_OFF as high as 31.75V, the maximum voltage for the VINSEN pin of the IC is 1.1V, and it is recommended to limit the actual VIN to the divider less than 16V." & vbNewLine & vbNewLine)

            Case "AcadieR0"

                nudVinOff.Maximum = 31.75
                nudVinOff.Increment = 0.25
                nudVinOff.DecimalPlaces = 2

                AppendRegularText(txtHelp, "The VIN_OFF command sets the value of the input voltage Vin, in volts, at which the device is enabled to start power conversion. This command has two data bytes formatted in the 11 Bit Linear Data format." & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "Thresholds from 0V to 31.75V are supported with 0.25V resolution (a -2 exponent). Any values higher than 31.75V will be rejected and result in an Invalid Data CML fault." & vbNewLine & vbNewLine)

        End Select

        ' Set only after all the text has been appended, so the user can read the help but not
        ' edit it.
        txtHelp.ReadOnly = True

    End Sub

    Private Sub nudVinOff_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudVinOff.LostFocus
        ' Item(1) is taken as the box's text entry. If the user leaves it empty, the value is
        ' reset to 0 so the box is not left blank and a later write sends a defined threshold.
        If (nudVinOff.Controls.Item(1).Text = "") Then SetValue(nudVinOff, 0)
    End Sub
End Class
