''' <summary>
''' A user control that reads and writes PMBus command 0xE3 for the currently selected device and
''' loop, shown as a numeric setting with a matching current label. UpdateUC and btnRead_Click
''' perform the same read, but only the button reports the outcome with an icon in picRead.
''' btnWrite_Click sends nudLimit's value back and reports the outcome in picWrite. The selection
''' indexes in GlobalVariables choose the device, and its Family string decides whether the register
''' is handled as a two-byte word with range 0–8 or as a single byte with range 0–3. Reads are
''' judged by UsbCommandModule.UsbError afterwards, while writes are judged by the returned status.
''' </summary>
Public Class HE3UC

#Region "UC Specifics"
    Sub UpdateUC()

        ' The stored address is doubled before being passed to the USB calls, so 0x40 becomes
        ' 0x80; every handler here derives it the same way.
        Dim PMBus As Byte = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2

        'Clear the Read and Write pictures
        picRead.Image = Nothing
        picWrite.Image = Nothing

        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Acadia"

                Dim msb As Byte
                Dim lsb As Byte
                Dim lsbmsb(1) As Byte

                ' The word arrives as two bytes, with index 0 holding the low byte and index 1 the
                ' high byte.
                lsbmsb = UsbCommandModule.pmbReadWord(PMBus, &HE3)
                msb = lsbmsb(1)
                lsb = lsbmsb(0)

                ' The maximum is set before the value is applied, so a device value up to 8 fits
                ' even if the control was last configured for the 0–3 families.
                nudLimit.Maximum = 8

                ' On a failed read nudLimit keeps its previous value, and the label below is still
                ' rebuilt from that old value.
                If UsbCommandModule.UsbError = 0 Then
                    ' The bytes are combined high times 256 plus low, so bytes 0x05 and 0x00 give
                    ' 5.
                    SetValue(nudLimit, msb * 256 + lsb)
                End If

                ' The shown current is the setting plus 2, so 0 reads "2 A" and 8 reads "10 A".
                lblLimit.Text = CStr(nudLimit.Value + 2) & " A"

            ' These families hold a two-bit code in a single byte instead of a word.
            Case "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"

                Dim Temp As Byte
                Temp = UsbCommandModule.pmbReadByte(PMBus, &HE3)

                nudLimit.Maximum = 3

                If UsbCommandModule.UsbError = 0 Then
                    SetValue(nudLimit, Temp)
                End If

                ' This code-to-label table also appears in nudLimit_ValueChanged, so both copies
                ' must change together.
                Select Case nudLimit.Value
                    Case 0
                        lblLimit.Text = "5 A"
                    Case 1
                        lblLimit.Text = "10 A"
                    Case 2
                        lblLimit.Text = "20 A"
                    Case 3
                        lblLimit.Text = "OFF"
                End Select

        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Keeps lblLimit in step with the spinner using the same per-family rules as UpdateUC, so user
    ''' edits are labelled before they are written.
    ''' </summary>
    Private Sub nudLimit_ValueChanged(sender As Object, e As EventArgs) Handles nudLimit.ValueChanged

        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Acadia"

                lblLimit.Text = CStr(nudLimit.Value + 2) & " A"

            Case "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"

                Select Case nudLimit.Value
                    Case 0
                        lblLimit.Text = "5 A"
                    Case 1
                        lblLimit.Text = "10 A"
                    Case 2
                        lblLimit.Text = "20 A"
                    Case 3
                        lblLimit.Text = "OFF"
                End Select
        End Select

    End Sub

#Region "Read and Write"
    ''' <summary>
    ''' Performs the same read as UpdateUC but shows success or failure in picRead and does not set
    ''' lblLimit itself.
    ''' </summary>
    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click

        Dim PMBus As Byte = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2

        'Clear the Read and Write pictures
        picRead.Image = Nothing
        picWrite.Image = Nothing

        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Acadia"

                Dim msb As Byte
                Dim lsb As Byte
                Dim lsbmsb(1) As Byte

                lsbmsb = UsbCommandModule.pmbReadWord(PMBus, &HE3)
                msb = lsbmsb(1)
                lsb = lsbmsb(0)

                nudLimit.Maximum = 8

                If UsbCommandModule.UsbError = 0 Then
                    SetValue(nudLimit, msb * 256 + lsb)
                    picRead.Image = My.Resources.Ok
                Else
                    picRead.Image = My.Resources.Close
                End If

            Case "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"

                Dim Temp As Byte
                Temp = UsbCommandModule.pmbReadByte(PMBus, &HE3)

                nudLimit.Maximum = 3

                If UsbCommandModule.UsbError = 0 Then
                    SetValue(nudLimit, Temp)
                    picRead.Image = My.Resources.Ok
                Else
                    picRead.Image = My.Resources.Close
                End If
        End Select


    End Sub

    ''' <summary>
    ''' Writes whatever nudLimit currently holds, without reading the device back.
    ''' </summary>
    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click

        Dim PMBus As Byte = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2

        Dim IsSuccessful As Integer

        'Clear the Read and Write pictures
        picRead.Image = Nothing
        picWrite.Image = Nothing

        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Acadia"

                ' The value is converted to Byte first, so Mod 256 returns it unchanged and \ 256
                ' is always 0; writing 8 sends low byte 8 and high byte 0.
                IsSuccessful = UsbCommandModule.pmbWriteWord(PMBus, &HE3, CType(nudLimit.Value, Byte) Mod 256, CType(nudLimit.Value, Byte) \ 256)

            Case "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"

                IsSuccessful = UsbCommandModule.pmbWriteByte(PMBus, &HE3, CType(nudLimit.Value, Byte))

        End Select


        ' A zero status counts as success, and IsSuccessful also stays at its default of zero when
        ' the family matches neither case.
        If IsSuccessful = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If

    End Sub
#End Region

    Sub CustomizeUC()

        ' Clearing first stops repeated calls from stacking copies of the help text.
        txtHelp.Clear()

        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Acadia"

                AppendRegularText(txtHelp, "Sets the value of phase current imbalance warning limit." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "● Limit is set within the range of 2A - 10A" & vbCrLf)
                AppendRegularText(txtHelp, "● The two data bytes are formatted in Linear Data format." & vbCrLf)
                AppendRegularText(txtHelp, "● Upon detection, the device asserts SMBALERT# (low)." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "Also sets the following:" & vbCrLf)
                AppendRegularText(txtHelp, "● Sets the NONE OF THE ABOVE bit in the STATUS_BYTE register." & vbCrLf)
                AppendRegularText(txtHelp, "● Sets the IOUT bit in the STATUS_WORD." & vbCrLf)
                AppendRegularText(txtHelp, "● Sets the Current Share Fault bit in the STATUS_IOUT register.")

            Case "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"

                AppendRegularText(txtHelp, "Sets the value of phase current imbalance warning limit." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "● Limit is set within the range of 5A/10A/20A settings with off option" & vbCrLf)
                AppendRegularText(txtHelp, "● The two bits are defined as such: 00 = 5A, 01 = 10A, 10 = 20A, 11 = OFF" & vbCrLf)
                AppendRegularText(txtHelp, "● Upon detection, the device asserts SMBALERT# (low)." & vbCrLf & vbCrLf)
                AppendRegularText(txtHelp, "Also sets the following:" & vbCrLf)
                AppendRegularText(txtHelp, "● Sets the NONE OF THE ABOVE bit in the STATUS_BYTE register." & vbCrLf)
                AppendRegularText(txtHelp, "● Sets the IOUT bit in the STATUS_WORD." & vbCrLf)
                AppendRegularText(txtHelp, "● Sets the Current Share Fault bit in the STATUS_IOUT register.")

        End Select

        ' The box is made read-only after it is filled, so the help text cannot be edited.
        txtHelp.ReadOnly = True

    End Sub

End Class
