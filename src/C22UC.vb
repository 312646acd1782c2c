''' <summary>
''' A user control that shows and edits the PMBus word at command 0x22 as a voltage for the selected
''' device loop. UpdateUC decodes raw bytes into a signed 16-bit count and picks the exponent for
''' the device family, which the Read and Write buttons then reuse to scale between the count and
''' the volts in nudVout. The exponent is zero until UpdateUC runs, so read and write use unscaled
''' counts before then. CustomizeUC sets the input minimum and the help text for the family, and
''' each read or write shows a success or failure icon.
''' </summary>
Public Class C22UC
    ''' <summary>
    ''' Shared by UpdateUC, btnRead_Click and btnWrite_Click, so the volts shown and the count
    ''' written always use the same scale.
    ''' </summary>
    Dim exponent As Single

    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            Dim temp As Integer = 0
            Dim returnedString As String
            Dim commandIndex As Integer
            ' Bytes are little-endian: byte i is weighted by 256^i, so {&H00, &H01} gives 256.
            For i = 0 To value.Length - 1
                temp = temp + value(i) * 256 ^ i
            Next

            ' Comanche and any unlisted family leave exponent at whatever the previous call set.
            Select Case Device(SelectedDeviceIndex).Family

                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    exponent = -8

                Case "Comanche"

                Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Baxter", "Rocky", "RockyR2", "Salem"
                    commandIndex = CommandName2Index(SelectedDeviceIndex, SelectedLoopIndex, "VOUT_MODE")
                    ' Reads the VOUT_MODE byte already held in the loop's PMBus read buffer rather
                    ' than querying the device.
                    returnedString = Byte2Bin(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusReadBuffer(commandIndex, 1))
                    ' Dropping the first three characters of the bit string leaves the field
                    ' Sbin2Sng converts into the exponent.
                    returnedString = returnedString.Substring(3)
                    exponent = Sbin2Sng(returnedString)

            End Select

            ' Two's complement decode: 65535 becomes -1, which with exponent -8 shows as
            ' -0.00390625.
            If temp >= 32768 Then
                temp = temp - 65536
            End If
            SetValue(nudVout, temp * 2 ^ exponent)

            ' Clears stale read/write status icons, since the value now comes from the caller
            ' rather than a button action.
            picRead.Image = Nothing
            picWrite.Image = Nothing

        End Set
    End Property

    Private Sub btnRead_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim PMBusAddress As Byte
        Dim temp(1) As Byte

        ' The loop's address is doubled before being passed to the PMBus read and write helpers.
        PMBusAddress = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' temp(0) is the low byte and temp(1) the high byte, and success is judged by the UsbError
        ' value after the call.
        temp = pmbReadWord(PMBusAddress, &H22)
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            ' Same signed decode as UpdateUC: bytes {&H00, &HFF} give 65280, which becomes -256
            ' and then -1 V at exponent -8.
            Dim value As Single = temp(1) * 256 + temp(0)
            If value >= 32768 Then
                value = value - 65536
            End If
            SetValue(nudVout, value * 2 ^ exponent)
        Else
            picRead.Image = My.Resources.Close
        End If
    End Sub

    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim PMBusAddress As Byte
        Dim result As Integer
        PMBusAddress = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' Converting to Integer rounds the scaled value: 0.5 V at exponent -8 gives 128.
        Dim temp As Integer = nudVout.Value / 2 ^ exponent
        ' Negative counts are turned back into their unsigned 16-bit form: -256 becomes 65280
        ' (&HFF00).
        If temp < 0 Then
            temp = 65536 + temp
        End If

        ' Sends the low byte then the high byte, and a result of 0 counts as success.
        result = pmbWriteWord(PMBusAddress, &H22, temp Mod 256, temp \ 256)
        If result = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If

    End Sub

    Private Sub C22UC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Every listed family sets Minimum: 0 for Salem/Baxter, -128 for the signed-trim families.
    ''' Unlisted families keep whatever Minimum was set last.
    ''' </summary>
    Public Sub CustomizeUC()
        ' Clearing first keeps the help text from a previously selected family from being appended
        ' to, and families with no case here are left with empty help.
        txtHelp.Clear()
        Select Case Device(SelectedDeviceIndex).Family
            Case "Salem", "Baxter"
                nudVout.Minimum = 0.0
                AppendRegularText(txtHelp, "The VOUT_TRIM command is used to trim the commanded output voltage by adding an offset (positive only). It is most often used by the end user to trim the output voltage at the time of assembly. This might be done, for example, to adjust the voltage at the pins of a critical IC to optimize its performance.  In the case that the VOUT_TRIM command is set so that it would cause Vout to exceed VOUT_MAX, the output voltage will clamp at VOUT_MAX, but a VOUT_MAX warning will not be issued as the intent of the VOUT_TRIM is to compensate for errors in the system, and not to attempt to set a specific voltage. A VOUT_MAX warning will only be issued upon a VOUT_COMMAND, VOUT_MARGIN_HIGH or VOUT_MARGIN_LOW that exceeds VOUT_MAX." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "The VOUT_TRIM has two data bytes formatted as a two’s complement binary integer. The exponent is set by VOUT_MODE." & vbCrLf)
            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                nudVout.Minimum = -128
                AppendRegularText(txtHelp, "The VOUT_TRIM command is used to apply a fixed offset voltage (positive or negative) to the output voltage command value. It is most typically used by the end user to trim the output voltage at the time the device is assembled into the end user’s system. This might be done, for example, to adjust the voltage at the pins of a critical IC to optimize its performance.  " & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "The exponent is implied to be -8." & vbCrLf)
                AppendRegularText(txtHelp, "The VOUT_TRIM has two data bytes formatted as a two’s complement binary integer. " & vbCrLf)
                AppendRegularText(txtHelp, "The default value is 0000h. The range is -128 V to 127 V.")
            Case "AcadiaR2", "AcadiaR1", "Acadia", "AcadieR0", "TerminatorR0", "Rocky", "RockyR2"
                nudVout.Minimum = -128
                AppendRegularText(txtHelp, "The VOUT_TRIM command is a 2’s compliment number used to trim the commanded output voltage by adding an offset. It is most often used by the end user to trim the output voltage at the time of assembly. This might be done, for example, to adjust the voltage at the pins of a critical IC to optimize its performance. VOUT_TRIM is applied to VOUT_COMMAND, VOUT_MARGIN_HIGH and VOUT_MARGIN_LOW." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "The resolution for VOUT_TRIM is determined by VOUT_MODE. With VOUT_MODE set to -8, the resolution is +/- 3.91mV / LSB. For VOUT_MODE = -9, the resolution is +/- 1.95mV / LSB. For a VOUT_MODE of -12 the resolution is +/- 0.24mV / LSB." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "The output voltage will slew the specified difference at the VOUT_TRANSITION_RATE rate.")
        End Select

        ' Set after the text is added, so the help box is display-only whichever case ran.
        txtHelp.ReadOnly = True
    End Sub

    Private Sub txtHelp_TextChanged(sender As Object, e As EventArgs) Handles txtHelp.TextChanged

    End Sub
End Class
