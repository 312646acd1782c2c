''' <summary>
''' A user control that reads, shows and writes the one-byte PMBus OPERATION setting (command code
''' 1) for the loop picked through GlobalVariables' selected device and loop indexes. The byte is
''' shown as seven mutually exclusive radio buttons. A read, or a byte passed to UpdateUC, is
''' decoded into one checked button. btnWrite does the reverse and encodes the checked button into
''' one of seven fixed byte values. Each bus action clears both status images and then shows a tick
''' or a cross for its own outcome, and CustomizeUC rebuilds the family-specific help text and Soft
''' Off availability each time it is called.
''' </summary>
Public Class C01UC

    ''' <summary>
    ''' Sets the buttons from a byte obtained elsewhere, without any bus traffic. Only element 0 is
    ''' read, so the array must hold at least one byte.
    ''' </summary>
    Public WriteOnly Property UpdateUC As Byte()

        Set(value As Byte())

            ' The first two characters of Byte2Bin's text choose the off, soft-off or on group.
            ' Any other pair, such as "11", matches no case and leaves the current selection
            ' unchanged.
            Select Case Byte2Bin(value(0)).Substring(0, 2)
                Case "00"
                    radImmediateOff.Checked = True
                Case "01"
                    radSoftOff.Checked = True
                Case "10"
                    ' In the on group, "00" in characters 2-3 means margin off. Otherwise
                    ' characters 2-5 hold margin direction and fault handling together. Example:
                    ' btnWrite sends &H94, binary 10 01 01 00, whose middle four bits 0101 select
                    ' margin low ignore fault below. An unlisted combination changes no button.
                    If Byte2Bin(value(0)).Substring(2, 2) = "00" Then
                        radOn.Checked = True
                    Else
                        Select Case Byte2Bin(value(0)).Substring(2, 4)
                            Case "0101"
                                radMarginLowIgnoreFault.Checked = True
                            Case "0110"
                                radMarginLowActOnFault.Checked = True
                            Case "1001"
                                radMarginHighIgnoreFault.Checked = True
                            Case "1010"
                                radMarginHighActOnFault.Checked = True
                        End Select
                    End If
            End Select

            ' Clearing the icons keeps a stale read or write result from appearing beside a value
            ' that came from elsewhere.
            picRead.Image = Nothing
            picWrite.Image = Nothing

        End Set

    End Property

    ''' <summary>
    ''' Reads the byte from the selected loop and decodes it with the same bit tests as UpdateUC.
    ''' </summary>
    Private Sub btnRead_Click(sender As Object, e As EventArgs) Handles btnRead.Click

        ' Doubling shifts the stored address up one bit and leaves bit 0 clear. btnWrite derives
        ' the address the same way.
        Dim address As Byte = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2
        Dim data As Byte

        ' The icons are cleared first so that only this attempt's outcome is shown.
        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' Command code 1 is the PMBus OPERATION command that the help text describes. Success is
        ' judged afterwards from UsbError rather than from the returned value, and data is decoded
        ' only when UsbError is zero.
        data = pmbReadByte(address, 1)

        If UsbError = 0 Then
            picRead.Image = My.Resources.Ok
            Select Case Byte2Bin(data).Substring(0, 2)
                Case "00"
                    radImmediateOff.Checked = True
                Case "01"
                    radSoftOff.Checked = True
                Case "10"
                    If Byte2Bin(data).Substring(2, 2) = "00" Then
                        radOn.Checked = True
                    Else
                        Select Case Byte2Bin(UsbIOBuffer(1)).Substring(2, 4)
                            Case "0101"
                                radMarginLowIgnoreFault.Checked = True
                            Case "0110"
                                radMarginLowActOnFault.Checked = True
                            Case "1001"
                                radMarginHighIgnoreFault.Checked = True
                            Case "1010"
                                radMarginHighActOnFault.Checked = True
                        End Select
                    End If
            End Select
        Else
            ' On a failed read the radio buttons keep whatever selection they had before.
            picRead.Image = My.Resources.Close
        End If

    End Sub

    ''' <summary>
    ''' Writes the checked option to the selected loop as one OPERATION byte and shows the outcome
    ''' in picWrite.
    ''' </summary>
    Private Sub btnWrite_Click(sender As Object, e As EventArgs) Handles btnWrite.Click

        Dim address As Byte = GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).LoopNumber(GlobalVariables.SelectedLoopIndex).PMBusAddress * 2
        Dim data As Byte
        Dim writeResult As Integer

        picRead.Image = Nothing
        picWrite.Image = Nothing

        ' The seven constants are the help table's rows with the don't-care bits 1:0 set to zero.
        ' Example: &HA8 = 10 10 10 00 is margin high act on fault. If no option is checked, data
        ' keeps Byte's default of 0, the immediate off code.
        If radImmediateOff.Checked Then
            data = &H0
        ElseIf radSoftOff.Checked Then
            data = &H40
        ElseIf radOn.Checked Then
            data = &H80
        ElseIf radMarginLowIgnoreFault.Checked Then
            data = &H94
        ElseIf radMarginLowActOnFault.Checked Then
            data = &H98
        ElseIf radMarginHighIgnoreFault.Checked Then
            data = &HA4
        ElseIf radMarginHighActOnFault.Checked Then
            data = &HA8
        End If

        ' Unlike the read, success comes from the return value here. Zero shows the tick and
        ' anything else shows the cross.
        writeResult = pmbWriteByte(address, 1, data)

        If writeResult = 0 Then
            picWrite.Image = My.Resources.Ok
        Else
            picWrite.Image = My.Resources.Close
        End If
    End Sub

    Private Sub C01UC_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Refills the help box for the selected device's family and resets Soft Off availability. It
    ''' reads the selection only when called, so it must run again after the device or loop changes
    ''' for the text and button to match. A family not listed in the cases leaves the box empty.
    ''' </summary>
    Public Sub CustomizeUC()

        txtHelp.Clear()
        ' Re-enabling Soft Off first undoes any disable left by an earlier Rocky call on loop
        ' index 4.
        radSoftOff.Enabled = True

        Select Case GlobalVariables.Device(GlobalVariables.SelectedDeviceIndex).Family
            Case "Baxter", "Salem"
                ' The Baxter and Salem table has no 00 immediate off row. Its code lists six
                ' settings, starting at soft off.
                AppendRegularText(txtHelp, "[7:6] [5:4] [3:2] [1:0]" & vbNewLine)
                AppendRegularText(txtHelp, " 01    XX     XX    XX   Soft Off" & vbNewLine)
                AppendRegularText(txtHelp, " 10    00      XX    XX   On/Margin Off" & vbNewLine)
                AppendRegularText(txtHelp, " 10    01      01    XX   Margin Low IF" & vbNewLine)
                AppendRegularText(txtHelp, " 10    01      10    XX   Margin Low AOF" & vbNewLine)
                AppendRegularText(txtHelp, " 10    10      01    XX   Margin High IF" & vbNewLine)
                AppendRegularText(txtHelp, " 10    10      10    XX   Margin High AOF" & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "The OPERATION command, in conjunction with the Enable pin and as determined by the ON_OFF_CONFIG command, controls the operation of the device, turning it on or off, or setting the output voltage to the programmed MARGIN VOLTAGEs." & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "Attempting to set the command to any setting not listed in the table above will result in a CML fault and the assertion of the SAlert." & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "A ""soft off"" command will inactivate any set VOUT_COMMAND, VOUT_MARGIN_HIGH or VOUT_MARGIN_LOW commands, and upon restart, the output will ramp to the OTP VBOOT value, and await another VOUT_COMMAND or MARGIN command.")

            Case "ManhattanSVID", "ManhattanSVIDR1"
                ' The ManhattanSVID families list all seven codes, one for each radio button.
                ' These families also get extra text on the difference between immediate and soft
                ' off.
                AppendRegularText(txtHelp, "[7:6] [5:4] [3:2] [1:0]" & vbNewLine)
                AppendRegularText(txtHelp, " 00    XX     XX    XX   Immediate Off" & vbNewLine)
                AppendRegularText(txtHelp, " 01    XX     XX    XX   Soft Off" & vbNewLine)
                AppendRegularText(txtHelp, " 10    00      XX    XX   On/Margin Off" & vbNewLine)
                AppendRegularText(txtHelp, " 10    01      01    XX   Margin Low IF" & vbNewLine)
                AppendRegularText(txtHelp, " 10    01      10    XX   Margin Low AOF" & vbNewLine)
                AppendRegularText(txtHelp, " 10    10      01    XX   Margin High IF" & vbNewLine)
                AppendRegularText(txtHelp, " 10    10      10    XX   Margin High AOF" & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "The OPERATION command, in conjunction with the Enable pin and as determined by the ON_OFF_CONFIG command, controls the operation of the device, turning it on or off, or setting the output voltage to the programmed MARGIN VOLTAGEs." & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "The device stays in the commanded operating mode until a subsequent OPERATION command or change in the state of the Enable pin instructs the device to change to another mode. " & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "Bits [7:6] determine how the device responds when commanded to turn the output off via the OPERATION command. If bits [7:6] are 00b, then the device turns off immediately and ignores any programmed turn-off delay and fall time. If bits [7:6] are 01b, the device powers down according to the programmed turn-off delay and fall time." & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "Any value not shown in the table is invalid or unsupported data, and will cause a CML fault. Bits [1:0] are reserved.")

            Case "Rocky", "RockyR2"
                ' Only this branch disables the button. It is set back to True at the start of
                ' each call, so a later call for another device or loop enables it again.
                If GlobalVariables.SelectedLoopIndex = 4 Then radSoftOff.Enabled = False
                ' The Rocky text matches the Baxter and Salem text line for line, including the
                ' missing immediate off row.
                AppendRegularText(txtHelp, "[7:6] [5:4] [3:2] [1:0]" & vbNewLine)
                AppendRegularText(txtHelp, " 01    XX     XX    XX   Soft Off" & vbNewLine)
                AppendRegularText(txtHelp, " 10    00      XX    XX   On/Margin Off" & vbNewLine)
                AppendRegularText(txtHelp, " 10    01      01    XX   Margin Low IF" & vbNewLine)
                AppendRegularText(txtHelp, " 10    01      10    XX   Margin Low AOF" & vbNewLine)
                AppendRegularText(txtHelp, " 10    10      01    XX   Margin High IF" & vbNewLine)
                AppendRegularText(txtHelp, " 10    10      10    XX   Margin High AOF" & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "The OPERATION command, in conjunction with the Enable pin and as determined by the ON_OFF_CONFIG command, controls the operation of the device, turning it on or off, or setting the output voltage to the programmed MARGIN VOLTAGEs." & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "Attempting to set the command to any setting not listed in the table above will result in a CML fault and the assertion of the SAlert." & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "A ""soft off"" command will inactivate any set VOUT_COMMAND, VOUT_MARGIN_HIGH or VOUT_MARGIN_LOW commands, and upon restart, the output will ramp to the OTP VBOOT value, and await another VOUT_COMMAND or MARGIN command.")

            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0"
                ' The Acadia group also lists all seven codes. Its text then explains act on fault
                ' and ignore fault behaviour while margined.
                AppendRegularText(txtHelp, "[7:6] [5:4] [3:2] [1:0]" & vbNewLine)
                AppendRegularText(txtHelp, " 00    XX     XX    XX   Immediate Off" & vbNewLine)
                AppendRegularText(txtHelp, " 01    XX     XX    XX   Soft Off" & vbNewLine)
                AppendRegularText(txtHelp, " 10    00      XX    XX   On/Margin Off" & vbNewLine)
                AppendRegularText(txtHelp, " 10    01      01    XX   Margin Low IF" & vbNewLine)
                AppendRegularText(txtHelp, " 10    01      10    XX   Margin Low AOF" & vbNewLine)
                AppendRegularText(txtHelp, " 10    10      01    XX   Margin High IF" & vbNewLine)
                AppendRegularText(txtHelp, " 10    10      10    XX   Margin High AOF" & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "The OPERATION command, in conjunction with the Enable pin and as determined by the ON_OFF_CONFIG command, controls the operation of the device, turning it on or off, or setting the output voltage to the programmed MARGIN VOLTAGEs for the switchers. " & vbNewLine & vbNewLine)
                AppendRegularText(txtHelp, "Settings for ON with 'Act on Fault' will treat an output voltage level that is above the overvoltage warning or fault limit while the output is margined high as a fault or warning and respond as programmed by the fault or warning fault response command. Additionally, if the output voltage level is below the undervoltage warning or fault limit while the output is margined low, it will be treated as a fault or warning and the response will be as determined by the setting of the undervoltage fault or warning reponse command. Settings for ON with 'Ignore Fault' will ignore undervoltage conditions while margined low, and ignore overvoltage conditions while margined high.")
                AppendRegularText(txtHelp, "Any value not shown in the table is an invalid command. Bits [1:0] are reserved. XX is 'don’t care'.")

        End Select

        ' The box is made read-only after filling so the reference text can't be edited.
        txtHelp.ReadOnly = True

    End Sub

End Class
