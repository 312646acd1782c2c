''' <summary>
''' A user control that reads and writes PMBus command 0x65 (the fall time after turn-off, per its
''' help text) on the currently selected device and loop. A read or a pushed word is split into a
''' 5-bit exponent field and an 11-bit mantissa, and the time is shown in nudVout. A write
''' re-encodes nudVout into two bytes according to the device family. CustomizeUC should run
''' whenever the device changes, because its limits on nudVout keep the encoded mantissa within the
''' low byte. The two picture boxes show the result of the last read or write and are cleared at the
''' start of each one.
''' </summary>
Public Class C65UC
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal Value() As Byte)
            Dim byteHigh, byteLow As String 'bin
            Dim bin As String               'bin
            ' Value(1) is the high byte, so bin is the 16-bit word from its most significant bit
            ' down, and Value must hold at least two elements.
            bin = Byte2Bin(Value(1)) & Byte2Bin(Value(0))
            ' Characters 5 to 15 are the 11-bit mantissa, and the first five are the exponent, so
            ' the shown value is mantissa times 2 to the power of the exponent field.
            byteLow = bin.Substring(5)
            byteHigh = bin.Substring(0, 5)
            SetValue(nudVout, Sbin2Sng(byteLow) * (2 ^ Sbin2Sng(byteHigh)))

            ' Pushed data came from neither button, so both status icons are cleared.
            picRead.Image = Nothing
            picWrite.Image = Nothing
        End Set
    End Property


    Private Sub btnRead_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRead.Click
        Dim byteCommandLow, Result(1) As Byte, ErrorApi As Byte
        Dim byteHigh, byteLow As String 'bin
        Dim bin As String               'bin
        Dim pmbAddr As Byte
        ' The stored PMBus address is doubled, shifting the 7-bit address into the upper bits of
        ' the byte the bus calls use.
        pmbAddr = (Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2)

        picRead.Image = Nothing
        picWrite.Image = Nothing

        Result = pmbReadWord(pmbAddr, &H65)
        ' Success is judged by the shared UsbError value left by pmbReadWord, not by Result.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Resources.Ok

            bin = Byte2Bin(Result(1)) & Byte2Bin(Result(0))
            byteLow = bin.Substring(5)
            byteHigh = bin.Substring(0, 5)
            SetValue(nudVout, Sbin2Sng(byteLow) * (2 ^ Sbin2Sng(byteHigh)))
        Else
            picRead.Image = My.Resources.Resources.Close
        End If
    End Sub


    Private Sub btnWrite_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnWrite.Click
        Dim byteCommandLow, byteCommandHigh As Byte, Result As Integer

        Dim pmbAddr As Byte
        pmbAddr = (Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2)

        picRead.Image = Nothing
        picWrite.Image = Nothing
        Dim intTemp As Integer
        Select Case Device(SelectedDeviceIndex).Family
            Case "Manhattan", "Baxter", "Salem", "ManhattanSVID", "ManhattanSVIDR1"
                ' The exponent is 0 here, so the whole milliseconds go straight into the mantissa.
                ' For example, 100 gives a low byte of 100 and a high byte of 0.
                intTemp = nudVout.Value
                byteCommandLow = (intTemp Mod 256)
                byteCommandHigh = Bin2Byte("00000000") + CByte(intTemp \ 256)
            Case "Rocky", "RockyR2"
                ' Only loops 0 to 3 are written for these families. Other loops show the failure
                ' icon and send nothing.
                If SelectedLoopIndex < 4 Then
                    ' The mantissa counts quarter milliseconds, and the top five bits 11110 are
                    ' the two's complement exponent -2. For example, 31.75 gives 127, so the low
                    ' byte is 127 and the high byte carries only the exponent pattern.
                    intTemp = nudVout.Value / 0.25
                    byteCommandLow = (intTemp Mod 256)
                    byteCommandHigh = Bin2Byte("11110000") + CByte(intTemp \ 256)
                Else
                    picWrite.Image = My.Resources.Resources.Close
                    Exit Sub
                End If
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                ' These families accept only loops 0 and 1.
                If SelectedLoopIndex < 2 Then
                    intTemp = nudVout.Value / 0.25
                    byteCommandLow = (intTemp Mod 256)
                    byteCommandHigh = Bin2Byte("11110000") + CByte(intTemp \ 256)
                Else
                    picWrite.Image = My.Resources.Resources.Close
                    Exit Sub
                End If
        End Select
        Result = pmbWriteWord(pmbAddr, &H65, byteCommandLow, byteCommandHigh)
        If Result = 0 Then
            picWrite.Image = My.Resources.Resources.Ok
        Else
            picWrite.Image = My.Resources.Resources.Close
        End If
    End Sub

    Public Sub CustomizeUC()
        txtHelp.Clear()
        Select Case Device(SelectedDeviceIndex).Family
            Case "Baxter", "Salem"

                ' A maximum of 127 (or 31.75 in 0.25 steps) keeps the mantissa at 127 or less, so
                ' intTemp \ 256 is 0 and the high byte is only the exponent bits.
                nudVout.Maximum = 127
                nudVout.Increment = 1
                nudVout.DecimalPlaces = 0

                AppendRegularText(txtHelp, "The TOFF_FALL sets the fall time, in milliseconds, for the reference voltage to reach zero when a stop command is issued with" &
                 " the ON_OFF_CONFIG programmed for soft off. This time starts from the end of the turn-off delay time. It has 2 data bytes in 11 Bit Linear Format with " &
                 "only an exponent of 0 supported. The range is 0 to 127 mS, and the resolution is 1mS." & vbCrLf)
                AppendRegularText(txtHelp, "Any attempt to set an exponent other than 0 or to set the delay more than 127 ms or to a negative value will be rejected and result in an invalid data CML " &
                 "fault." & vbCrLf)

            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                nudVout.Maximum = 127
                nudVout.Increment = 1
                nudVout.DecimalPlaces = 0
                AppendRegularText(txtHelp, "The TOFF_FALL sets the time, in milliseconds, in which the reference voltage ramps down to zero (If a soft off is allowed by the " &
                "configuration of the ON_OFF_CONFIG command). This time starts from the end of the turn-off delay time." & vbCrLf)

                AppendRegularText(txtHelp, " It has 2 data bytes in Linear Format as shown below. Manhattan supports a resolution of 1 ms, implying an exponent of 0. The maximum supported " &
                "value is 127 ms." & vbCrLf)

                AppendRegularText(txtHelp, "Any attempt to set an exponent other than 0 or to set the delay more than 127 ms or to a negative value will be rejected and result in an invalid data CML " &
                                  "fault.")

            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Rocky", "RockyR2"
                nudVout.Maximum = 31.75
                nudVout.Increment = 0.25
                nudVout.DecimalPlaces = 2
                AppendRegularText(txtHelp, "The TOFF_FALL sets the fall time, in milliseconds, for the reference voltage to reach zero when a stop command is issued with the ON_OFF_CONFIG " &
                "programmed for soft off. This time starts from the end of the turn-off delay time. It has 2 data bytes in 11 Bit Linear Format with only an exponent of -2 " &
                "supported. The range is 0 to 31.75 mS, and the resolution is 0.25mS." & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "Any attempt to set an exponent other than -2 or to set the rise time to more than 31.75 mS or to a negative value will be rejected and result in an invalid data CML " &
                "fault.")
        End Select
        ' The help text is rebuilt on each call and is display only.
        txtHelp.ReadOnly = True
    End Sub

    Private Sub nudVout_LostFocus1(ByVal sender As Object, ByVal e As EventArgs) Handles nudVout.LostFocus
        ' Controls(1) is the inner edit box of the NumericUpDown. If the user left it blank, the
        ' value is reset to 0 so that the box is not left empty.
        If nudVout.Controls(1).Text = "" Then
            SetValue(nudVout, 0)
        End If
    End Sub
End Class
