''' <summary>
''' Shows and edits one device loop's PMBus VIN_ON threshold (command &amp;H35) as a voltage in the
''' nudVinOn control, converting between volts and the two-byte linear word. CustomizeUC must run
''' first for the selected device and loop, because it sets the control's range, step and help text
''' from the device family. btnRead_Click and the UpdateUC property decode a received word into the
''' control the same way. btnWrite_Click encodes the control value with a family-specific exponent
''' and sends it. Both buttons target the loop chosen by the global SelectedDeviceIndex and
''' SelectedLoopIndex, and show their result in picRead or picWrite.
''' </summary>
Public Class C35UC
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Takes a word that was read elsewhere (index 0 low byte, index 1 high byte; at least two
    ''' bytes needed) and decodes it just as btnRead_Click does, clearing both status images because
    ''' the shown value was not read or written here.
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            Dim Mantissa, Exponent As String
            Dim Reading As String
            Dim Vin As Single

            ' Builds a 16-character bit string with the high byte first, so the top five bits of
            ' the word lead the string.
            Reading = Byte2Bin(value(1)) & Byte2Bin(value(0))

            ' Despite the variable names, the low eleven bits become the multiplier and the top
            ' five bits become the power of two, each converted by Sbin2Sng.
            Exponent = Reading.Substring(5)
            Mantissa = Reading.Substring(0, 5)
            Vin = Sbin2Sng(Exponent) * 2 ^ Sbin2Sng(Mantissa)
            SetValue(nudVinOn, Vin)

            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click

        Dim Loop_PMBusAddress As Byte
        Dim ReadLow(1) As Byte


        ' The stored loop address is shifted left one bit before it goes to pmbReadWord and
        ' pmbWriteWord.
        Loop_PMBusAddress = Device(SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2

        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' Reads the VIN_ON word; success is judged afterwards from the global UsbError rather than
        ' from the returned bytes.
        ReadLow = pmbReadWord(Loop_PMBusAddress, &H35)

        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok

            Dim Mantissa, Exponent As String
            Dim Reading As String
            Dim Vin As Single


            ' Same decoding as UpdateUC: high byte bits first, then the low eleven bits times two
            ' to the power of the top five bits.
            Reading = Byte2Bin(ReadLow(1)) & Byte2Bin(ReadLow(0))

            Exponent = Reading.Substring(5)
            Mantissa = Reading.Substring(0, 5)
            Vin = Sbin2Sng(Exponent) * 2 ^ Sbin2Sng(Mantissa)
            SetValue(nudVinOn, Vin)

        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click
        Dim Value As Integer
        Dim Loop_PMBusAddress As Byte

        Dim VInOnExp, VInOnRaw As Single
        Dim VInOn_MSB, VInOn_LSB As Byte

        Loop_PMBusAddress = Device(SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2

        'Erase pictures
        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' Chooses the exponent, which sets the resolution: volts are divided by 2^exponent and
        ' rounded to a whole raw count, then split into a low byte and three high bits under a
        ' fixed five-bit exponent prefix.
        Select Case Device(SelectedDeviceIndex).Family

            Case "Rocky", "RockyR2"
                ' Loops 0 to 3 are the switchers; higher loop indexes use the LDO encoding.
                If SelectedLoopIndex < 4 Then                   'Switchers
                    VInOnExp = -2
                    ' Example: 12 V / 2^-2 = 48, so the low byte is 48 and the high byte is
                    ' 11110000 (exponent bits 11110, which is -2 in two's complement) plus 48 \
                    ' 256 = 0.
                    VInOnRaw = Math.Round(nudVinOn.Value / 2 ^ VInOnExp)
                    VInOn_LSB = VInOnRaw Mod 256
                    VInOn_MSB = Bin2Byte("11110000") + CByte(VInOnRaw \ 256)
                Else
                    ' The prefix 11011 is -5 in two's complement; the maximum of 7.96875 V gives
                    ' 7.96875 / 2^-5 = 255, which still fits the low byte with zero high bits.
                    VInOnExp = -5
                    VInOnRaw = Math.Round(nudVinOn.Value / 2 ^ VInOnExp)
                    VInOn_LSB = VInOnRaw Mod 256
                    VInOn_MSB = Bin2Byte("11011000") + CByte(VInOnRaw \ 256)
                End If

            Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "Evsanor", "AcadieR0"
                VInOnExp = -2
                VInOnRaw = Math.Round(nudVinOn.Value / 2 ^ VInOnExp)
                VInOn_LSB = VInOnRaw Mod 256
                VInOn_MSB = Bin2Byte("11110000") + CByte(VInOnRaw \ 256)

            ' Manhattan, Baxter, Salem and any other family use exponent -1 (prefix 11111); for
            ' example 33 V gives a raw count of 66.
            Case Else
                VInOnExp = -1
                VInOnRaw = Math.Round(nudVinOn.Value / 2 ^ VInOnExp)
                VInOn_LSB = VInOnRaw Mod 256
                VInOn_MSB = Bin2Byte("11111000") + CByte(VInOnRaw \ 256)
        End Select

        ' Sends the low byte before the high byte; a return of 0 counts as success.
        Value = pmbWriteWord(Loop_PMBusAddress, &H35, VInOn_LSB, VInOn_MSB)
        If Value = 0 Then picWrite.Image = My.Resources.Ok Else picWrite.Image = My.Resources.Close

    End Sub

    ''' <summary>
    ''' Sets the control's maximum, step and decimal places to match the exponent btnWrite_Click
    ''' will use, so any accepted value lands on a whole raw count. For a family not listed, the
    ''' earlier limits stay and the help box is left empty.
    ''' </summary>
    Sub CustomizeUC()

        txtHelp.Clear()
        Select Case Device(SelectedDeviceIndex).Family
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                nudVinOn.Maximum = 33
                nudVinOn.Increment = 0.5
                nudVinOn.DecimalPlaces = 1

                AppendRegularText(txtHelp, "The VIN_ON command sets the value of the input voltage PVin, in volts, at which the device is enabled to start power conversion. This command has two data bytes formatted in the Linear Data format. Manhattan supports a resolution of 0.5V for this command, implying that the data word must have an exponent of -1." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "Thresholds from 0 V to 33 V are supported with 0.5V resolution. Any values higher than 33V will be rejected and result in an invalid data CML fault. Any attempt to set an exponent other than -1 or to set a negative threshold will be rejected and result in an invalid data CML fault.")

            Case "Baxter"
                nudVinOn.Maximum = 15.5
                nudVinOn.Increment = 0.5
                nudVinOn.DecimalPlaces = 1

                AppendRegularText(txtHelp, "The VIN_ON command sets the value of the input voltage Vin, in volts, at which the device is enabled to start power conversion. This command has two data bytes formatted in the 11 Bit Linear Data format. Baxter only supports an exponent of -1. " & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "Thresholds from 0V to 15.5V are supported with 0.5V resolution. Any values higher than 15.5V will be rejected and result in an invalid data CML fault. Any attempt to set an exponent other than -1 or to set a negative threshold will be rejected and result in an invalid data CML fault.")

            Case "Salem"
                nudVinOn.Maximum = 15.5
                nudVinOn.Increment = 0.5
                nudVinOn.DecimalPlaces = 1

                AppendRegularText(txtHelp, "The VIN_ON command sets the value of the input voltage Vin, in volts, at which the device is enabled to start power conversion. This command has two data bytes formatted in the 11 Bit Linear Data format. Salem only supports an exponent of -1. " & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "Thresholds from 0V to 15.5V are supported with 0.5V resolution. Any values higher than 15.5V will be rejected and result in an invalid data CML fault. Any attempt to set an exponent other than -1 or to set a negative threshold will be rejected and result in an invalid data CML fault.")

            Case "Rocky", "RockyR2"
                ' The switcher and LDO ranges differ, so this must run again whenever the selected
                ' loop changes.
                If SelectedLoopIndex < 4 Then
                    nudVinOn.Maximum = 16
                    nudVinOn.Increment = 0.25
                    nudVinOn.DecimalPlaces = 2
                Else
                    ' 7.96875 is 255 steps of 0.03125, the largest count that fits in the low
                    ' byte.
                    nudVinOn.Maximum = 7.96875
                    nudVinOn.Increment = 0.03125
                    nudVinOn.DecimalPlaces = 5
                End If

                AppendRegularText(txtHelp, "The VIN_ON command sets the value of the input voltage Vin, in volts, at which the device is enabled to start power conversion. This command has two data bytes formatted in the 11 Bit Linear Data format." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "For the switchers, thresholds from 0V to 16V are supported with 0.25V resolution (a -2 exponent). Any values higher than 16V will be rejected and result in an Invalid Data CML fault." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "For the LDO, thresholds of 0V to 7.96875V are supported with a 31.25mV resolution (a -5 exponent). Any values higher than 7.96875V will be rejected and result in an Invalid Data CML fault." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "Any attempt to set an exponent other than -2 for the switchers or -5 for the LDO, or to set a negative threshold will be rejected and result in an Invalid Data CML fault.")

            ' The limit here is 16 V, below the 31.75 V the help text says the device accepts,
            ' following the note about the sense pin.
            Case "Acadia", "AcadiaR1", "AcadiaR2", "TerminatorR0", "Evsanor"
                nudVinOn.Maximum = 16
                nudVinOn.Increment = 0.25
                nudVinOn.DecimalPlaces = 2
                AppendRegularText(txtHelp, "The VIN_ON command sets the value of the input voltage Vin, in volts, at which the device is enabled to start power conversion. This command has two data bytes formatted in the 11 Bit Linear Data format." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "Thresholds from 0V to 16V are supported with 0.25V resolution (a -2 exponent). Any values higher than 31.75V will be rejected and result in an Invalid Data CML fault." & vbCrLf & vbCrLf)
                AppendBoldText(txtHelp, "Note: Although the accepted range of the command allows setting VIN_ON as high as 31.75V, the maximum voltage for the VINSEN pin of the IC is 1.1V, and it is recommended to limit the actual VIN to the divider less than 16V." & vbCrLf & vbCrLf)

            Case "AcadieR0"
                nudVinOn.Maximum = 31.75
                nudVinOn.Increment = 0.25
                nudVinOn.DecimalPlaces = 2

                AppendRegularText(txtHelp, "The VIN_ON command sets the value of the input voltage Vin, in volts, at which the device is enabled to start power conversion. This command has two data bytes formatted in the 11 Bit Linear Data format." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "Thresholds from 0V to 31.75V are supported with 0.25V resolution (a -2 exponent). Any values higher than 31.75V will be rejected and result in an Invalid Data CML fault." & vbCrLf & vbCrLf)

        End Select

        'New nudVinOn value depending on loop updated in device dialog when changing loop
        If nudVinOn.Value > nudVinOn.Maximum Then SetValue(nudVinOn, nudVinOn.Maximum)

        ' Keeps the help text from being edited by the user.
        txtHelp.ReadOnly = True

    End Sub

    ''' <summary>
    ''' Resets to 0 when the user leaves the typed text of the control empty, so reads of Value and
    ''' later writes start from a defined number.
    ''' </summary>
    Private Sub nudVinOn_LostFocus(sender As Object, e As EventArgs) Handles nudVinOn.LostFocus
        ' Controls(1) is the control's inner text child, which holds what the user typed before it
        ' is committed to Value.
        If nudVinOn.Controls(1).Text = "" Then
            SetValue(nudVinOn, 0)
        End If
    End Sub

End Class
