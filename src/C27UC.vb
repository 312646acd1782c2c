''' <summary>
''' Reads, edits and writes a transition rate held in PMBus command &amp;H27 as a 16-bit linear
''' word, shown in the numeric box nudTransitionRate. A word arrives either from a caller through
''' UpdateUC or from the device through btnRead. Both split it into a 5-bit exponent (the top of the
''' high byte) and an 11-bit mantissa, pick the matching resolution radio and box limits, and show
''' the mantissa times two to the exponent. The radios and their shared handler set Increment,
''' DecimalPlaces and Maximum and re-round the value, and btnWrite turns the value back into two
''' bytes using the chosen exponent. For the Acadia, Terminator, Evsanor and Rocky families the
''' exponent is fixed at -3: the radios are not set from the word, and CustomizeUC hides the
''' resolution panel while it fills the per-family help text.
''' </summary>
Public Class C27UC
    ''' <summary>
    ''' Stays False until Load fires, so nudTransitionRate_ValueChanged does nothing for values set
    ''' while the control is still being built.
    ''' </summary>
    Dim formLoaded As Boolean = False

    ''' <summary>
    ''' Takes a register word as two bytes, the low byte at index 0 and the high byte at index 1, so
    ''' the array needs at least two elements. Both status icons are cleared at the end because this
    ''' value came from neither a read nor a write made here.
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())

            Dim Exponent As String
            Dim Mantissa As String
            Dim result As Single
            Dim tmpString As String

            ' The high byte's bits come first, so the first five characters are the exponent and
            ' the remaining eleven are the mantissa.
            tmpString = Byte2Bin(value(1)) & Byte2Bin(value(0))
            Mantissa = tmpString.Substring(5)
            Exponent = tmpString.Substring(0, 5)
            ' The shown value is the converted mantissa scaled by two raised to the converted
            ' exponent.
            result = Sbin2Sng(Mantissa) * 2 ^ (Sbin2Sng(Exponent))

            ' For these families btnWrite always uses exponent -3, so the radios and box limits
            ' are left as they are rather than set from the incoming exponent.
            If (Device(SelectedDeviceIndex).Family <> "Acadia" _
             And Device(SelectedDeviceIndex).Family <> "AcadiaR1" _
             And Device(SelectedDeviceIndex).Family <> "AcadiaR2" _
             And Device(SelectedDeviceIndex).Family <> "AcadieR0" _
             And Device(SelectedDeviceIndex).Family <> "TerminatorR0" _
             And Device(SelectedDeviceIndex).Family <> "Evsanor" _
             And Device(SelectedDeviceIndex).Family <> "Rocky" _
             And Device(SelectedDeviceIndex).Family <> "RockyR2") Then

                ' Each pattern selects the same radio that btnWrite maps back to exponent 0, -1,
                ' -2, -3 or -4, and applies the range listed for it in the Manhattan help table.
                ' Any other pattern leaves the radios and limits unchanged.
                Select Case Exponent
                    Case "00000"
                        rad1.Checked = True
                        Me.nudTransitionRate.Increment = 1
                        Me.nudTransitionRate.DecimalPlaces = 0
                        Me.nudTransitionRate.Maximum = 127

                    Case "11111"
                        rad0p5.Checked = True
                        Me.nudTransitionRate.Increment = 0.5
                        Me.nudTransitionRate.DecimalPlaces = 1
                        Me.nudTransitionRate.Maximum = 127.5

                    Case "11110"
                        rad0p25.Checked = True
                        Me.nudTransitionRate.Increment = 0.25
                        Me.nudTransitionRate.DecimalPlaces = 2
                        Me.nudTransitionRate.Maximum = 127.75

                    Case "11101"
                        rad0p125.Checked = True
                        Me.nudTransitionRate.Increment = 0.125
                        Me.nudTransitionRate.DecimalPlaces = 3
                        Me.nudTransitionRate.Maximum = 127.875

                    Case "11100"
                        rad0p0625.Checked = True
                        Me.nudTransitionRate.Increment = 0.0625
                        Me.nudTransitionRate.DecimalPlaces = 4
                        ' 639375 / 10000 is 63.9375, the top of the range given for exponent -4.
                        Me.nudTransitionRate.Maximum = 639375 / 10000

                End Select

            End If


            ' Caps the value at the box's current limit before it is shown. For example, a word
            ' giving 100 while the limit is 63.9375 shows 63.9375.
            If (result > Me.nudTransitionRate.Maximum) Then result = Me.nudTransitionRate.Maximum

            SetValue(nudTransitionRate, result)

            picRead.Image = Nothing
            picWrite.Image = Nothing

        End Set
    End Property

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim Regdata(1) As Byte
        Dim DeviceAddr As Byte
        Dim Exponent As String
        Dim Mantissa As String
        Dim tmpString As String

        ' The 7-bit PMBus address is doubled, shifting it one bit left to form the address byte
        ' passed to pmbReadWord and pmbWriteWord.
        DeviceAddr = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2
        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' Both icons were cleared just before this call, so only the outcome of this read is
        ' shown.
        Regdata = pmbReadWord(DeviceAddr, &H27)

        ' On a nonzero UsbError the value and the resolution controls keep their previous state,
        ' and only the failure icon is shown.
        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            tmpString = Byte2Bin(Regdata(1)) & Byte2Bin(Regdata(0))
            Mantissa = tmpString.Substring(5)
            Exponent = tmpString.Substring(0, 5)

            ' Same family test as in UpdateUC: single-exponent families keep their radio and
            ' limits whatever exponent comes back.
            If (Device(SelectedDeviceIndex).Family <> "Acadia" _
             And Device(SelectedDeviceIndex).Family <> "AcadiaR1" _
             And Device(SelectedDeviceIndex).Family <> "AcadiaR2" _
             And Device(SelectedDeviceIndex).Family <> "AcadieR0" _
             And Device(SelectedDeviceIndex).Family <> "TerminatorR0" _
             And Device(SelectedDeviceIndex).Family <> "Evsanor" _
             And Device(SelectedDeviceIndex).Family <> "Rocky" _
             And Device(SelectedDeviceIndex).Family <> "RockyR2") Then

                Select Case Exponent
                    Case "00000"
                        rad1.Checked = True
                        Me.nudTransitionRate.Increment = 1
                        Me.nudTransitionRate.DecimalPlaces = 0
                        Me.nudTransitionRate.Maximum = 127

                    Case "11111"
                        rad0p5.Checked = True
                        Me.nudTransitionRate.Increment = 0.5
                        Me.nudTransitionRate.DecimalPlaces = 1
                        Me.nudTransitionRate.Maximum = 127.5

                    Case "11110"
                        rad0p25.Checked = True
                        Me.nudTransitionRate.Increment = 0.25
                        Me.nudTransitionRate.DecimalPlaces = 2
                        Me.nudTransitionRate.Maximum = 127.75

                    Case "11101"
                        rad0p125.Checked = True
                        Me.nudTransitionRate.Increment = 0.125
                        Me.nudTransitionRate.DecimalPlaces = 3
                        Me.nudTransitionRate.Maximum = 127.875

                    Case "11100"
                        rad0p0625.Checked = True
                        Me.nudTransitionRate.Increment = 0.0625
                        Me.nudTransitionRate.DecimalPlaces = 4
                        Me.nudTransitionRate.Maximum = 639375 / 10000

                End Select

            End If

            ' The value comes from the same exponent and mantissa strings as in UpdateUC.
            SetValue(nudTransitionRate, Sbin2Sng(Mantissa) * 2 ^ (Sbin2Sng(Exponent)))

        Else
            picRead.Image = My.Resources.Close
        End If

    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim status As Integer
        Dim DeviceAddr As Byte
        DeviceAddr = Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2

        picRead.Image = Nothing
        picWrite.Image = Nothing

        Dim Exponent As Single
        Dim Mantissa As Single
        Dim Loword As Byte
        Dim Hiword As Byte

        ' The exponent is fixed at -3 for the single-resolution families. Otherwise it comes from
        ' the checked radio, and if none of the first four radios is checked, -4 is used.
        Select Case Device(SelectedDeviceIndex).Family

            ' The Acadia, Terminator and Rocky devices LSB exponent reads as -3 instead of zero
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor", "Rocky", "RockyR2"
                Exponent = -3

            Case Else

                If rad1.Checked Then
                    Exponent = 0

                ElseIf rad0p5.Checked Then
                    Exponent = -1

                ElseIf rad0p25.Checked Then
                    Exponent = -2

                ElseIf rad0p125.Checked Then
                    Exponent = -3

                Else
                    Exponent = -4
                End If

        End Select

        ' The mantissa is the value counted in steps of 2^Exponent, then rounded. Example: 10
        ' mV/us at exponent -3 gives 10 / 0.125 = 80.
        Mantissa = Math.Round(nudTransitionRate.Value / (2 ^ (Exponent)))
        ' The low byte holds the mantissa's lower eight bits. Any mantissa bits above these go
        ' into the bottom three bits of the high byte.
        Loword = Mantissa Mod 256
        ' The five exponent bits followed by "000" fill the top of the high byte, and Mantissa \
        ' 256 adds the upper mantissa bits below them. Example: 127.875 at -3 gives mantissa 1023,
        ' so the low byte is 255 and 3 is added to the exponent bits.
        Hiword = Bin2Byte(Sng2Bin(Exponent, 5) & "000") + (Mantissa \ 256)

        ' A status of 0 is treated as success and shows the OK icon. Any other status shows the
        ' failure icon.
        status = pmbWriteWord(DeviceAddr, &H27, Loword, Hiword)

        If status = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If
    End Sub

    Private Sub C27UC_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        formLoaded = True
    End Sub

    ''' <summary>
    ''' One handler serves all five radios and rebuilds the limits from whichever radio is checked
    ''' at that moment. It can therefore run for both the radio being cleared and the one being set,
    ''' and still end in the same settings.
    ''' </summary>
    Private Sub rad1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rad1.CheckedChanged, rad0p5.CheckedChanged, rad0p25.CheckedChanged, rad0p125.CheckedChanged, rad0p0625.CheckedChanged

        If (rad1.Checked) Then
            Me.nudTransitionRate.Increment = 1
            Me.nudTransitionRate.DecimalPlaces = 0
            Me.nudTransitionRate.Maximum = 127

        ElseIf (rad0p5.Checked) Then
            Me.nudTransitionRate.DecimalPlaces = 1
            Me.nudTransitionRate.Increment = 0.5
            Me.nudTransitionRate.Maximum = 127.5

        ElseIf (rad0p25.Checked) Then
            Me.nudTransitionRate.DecimalPlaces = 2
            Me.nudTransitionRate.Increment = 0.25
            Me.nudTransitionRate.Maximum = 127.75

        ElseIf (rad0p125.Checked) Then
            Me.nudTransitionRate.DecimalPlaces = 3
            Me.nudTransitionRate.Increment = 0.125
            Me.nudTransitionRate.Maximum = 127.875

        Else
            Me.nudTransitionRate.DecimalPlaces = 4
            Me.nudTransitionRate.Increment = 0.0625
            Me.nudTransitionRate.Maximum = 639375 / 10000
        End If

        Dim res As Single
        ' Rounds the current value to the nearest multiple of the new increment, and Math.Round on
        ' a Decimal rounds halves to even. Example: 10.3 at 0.25 is 41.2 steps, which rounds to
        ' 41, giving 41 * 0.25 = 10.25.
        res = System.Convert.ToSingle(Math.Round(Me.nudTransitionRate.Value / Me.nudTransitionRate.Increment) * Me.nudTransitionRate.Increment)

        ' Example: 127.75 switched to increment 1 rounds to 128, which is above the new maximum of
        ' 127, so 127 is used.
        If (res > Me.nudTransitionRate.Maximum) Then res = Me.nudTransitionRate.Maximum

        SetValue(nudTransitionRate, res)

    End Sub

    
    ''' <summary>
    ''' Fills the help box with text for the selected device's family and hides the resolution panel
    ''' where only one exponent is used. Families not listed get an empty help box and keep the
    ''' panel as it was.
    ''' </summary>
    Public Sub CustomizeUC()

        ' Clearing first stops text from a previously selected device from piling up.
        txtHelp.Clear()

        Select Case Device(SelectedDeviceIndex).Family

            Case "Baxter", "Salem"
                AppendRegularText(txtHelp, "Sets the rate in mV/uS that the output will transition from one commanded voltage to another, due to the VOUT_COMMAND or OPERATION (Margin High or Low) commands. It does not control the rate when the VR is turned on or off." _
                                          & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "This command has two data bytes formatted in the 11 Bit Linear Data format. Only exponents of 0, -1, -2, -3, and -4 are supported. The default value is 10mV / uS.")


            Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                AppendRegularText(txtHelp, "When the device receives either a VOUT_COMMAND or OPERATION (Margin High, Margin Low, Margin Off) that causes the output voltage to change, this command sets the rate in mV/μs at which the output should change voltage. This commanded rate of change does not apply when the unit is commanded to turn on or to turn off." _
                                          & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "This command has two data bytes formatted in the Linear Data format. The range of values supported by Manhattan is shown in the table below:" _
                                          & vbCrLf & vbCrLf)

                AppendBoldText(txtHelp, "Exponent  Range       Resolution" & vbCrLf)
                AppendRegularText(txtHelp, "0           0-127          1 mV/us" & vbCrLf)
                AppendRegularText(txtHelp, "-1        0-127.5          0.5 mV/us" & vbCrLf)
                AppendRegularText(txtHelp, "-2       0-127.75         0.25 mV/us" & vbCrLf)
                AppendRegularText(txtHelp, "-3     0-127.875         0.125 mV/us" & vbCrLf)
                AppendRegularText(txtHelp, "-4     0-63.9375          0.0625 mV/us" & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "A transition rate of 0 tells the device to complete the transition as fast as possible." _
                                          & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "Any attempt to set an exponent other than listed above or to set the transition to a negative value will be rejected and result in an invalid data CML fault as follows:" _
                                          & vbCrLf & vbCrLf)

                AppendRegularText(txtHelp, "   • NACK the unsupported/invalid data bytes received before the next STOP condition," & vbCrLf)
                AppendRegularText(txtHelp, "   • Flush or ignore the received command code and any received data, " & vbCrLf)
                AppendRegularText(txtHelp, "   • Set the CML bit in the STATUS_BYTE, " & vbCrLf)
                AppendRegularText(txtHelp, "   • Set the Invalid Or Unsupported Data Received bit in the STATUS_CML register " & vbCrLf)
                AppendRegularText(txtHelp, "   • Notify the host by pulling down SAlert")

            Case "Rocky", "RockyR2"
                AppendRegularText(txtHelp, "This command sets the rate, in mV/us, at which the output will transition from one commanded voltage to another due to the VOUT_COMMAND, VOUT_MARGIN, or OPERATION (Margin High or Low) commands. It does not control the rate when the VR is turned on or off." _
                                          & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "This command has two data bytes formatted in the 11 Bit Linear Data format. Only an exponent of -3 is supported. The resolution is 0.125 mV / uS and the range is 0 to 127.875 mV / uS. The default value is 1mV / uS." _
                                          & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "VOUT_TRANSITION_RATE is not a valid command for the LDO. Any attempt to write this command to the LDO will be NACKd.")

                pnlResolution.Visible = False  'Not necessary for Rocky and LDO because resolution can only be one value

            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                AppendRegularText(txtHelp, "This command specifies the output slew rate during regulation. " _
                                  & "It does not apply to the initial voltage ramp from 0 volts (turning on, controlled by TON_RISE) or the ramp to 0 volts (turning off, controlled by TOFF_FALL).")
                pnlResolution.Visible = False  'Not necessary for Acadia and Terminator because resolution can only be one value

        End Select

        ' Set after filling, so the user can read the text but not edit it.
        txtHelp.ReadOnly = True

    End Sub

    ''' <summary>
    ''' When focus leaves and the text of the box's second child control is empty, the value is set
    ''' to 0 so the box is not left blank.
    ''' </summary>
    Private Sub nudTransitionRate_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudTransitionRate.LostFocus

        If nudTransitionRate.Controls(1).Text = "" Then
            SetValue(nudTransitionRate, 0)
        End If

    End Sub

    ''' <summary>
    ''' Once the control has loaded, and only for Manhattan families, a value that is off the
    ''' Increment grid is snapped to the nearest step.
    ''' </summary>
    Private Sub nudTransitionRate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudTransitionRate.ValueChanged
        If formLoaded Then
            Select Case Device(SelectedDeviceIndex).Family

                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
    
                    ' Example: 10.1 with increment 0.25 leaves a remainder of 0.1, so the value
                    ' becomes Round(40.4) * 0.25 = 10.0. If SetValue raises this event again, the
                    ' snapped value has remainder 0 and nothing more changes.
                    If ((nudTransitionRate.Value Mod nudTransitionRate.Increment) <> 0) Then
                        SetValue(nudTransitionRate, System.Convert.ToSingle(Math.Round(nudTransitionRate.Value / Me.nudTransitionRate.Increment) * Me.nudTransitionRate.Increment))
                    End If
 
                ' Other families keep any value the box allows, without snapping.
                Case Else
            End Select
        End If
    End Sub
End Class
