''' <summary>
''' Shows and edits an output overcurrent warning threshold stored as a two-byte word: a five-bit
''' exponent in the top bits and an eleven-bit mantissa below it. Reading, from the button or the
''' UpdateUC setter, decodes the word into amperes, caps it at the spin box Maximum and displays it.
''' Writing rounds the spin box value to the step for the selected device family and loop, packs it
''' with that family's fixed exponent and sends it. CustomizeUC sets the range and step that keep
''' the packed mantissa within eleven bits, so it must run for the same device and loop selection
''' that reads and writes use.
''' </summary>
Public Class C4AUC
    ''' <summary>Command code of the reads and writes; a control that reuses this layout sets its own.</summary>
    Protected CommandCode As Byte = &H4A
    ''' <summary>
    ''' Decodes a word supplied by the caller in the same layout pmbReadWord returns, with the low
    ''' byte at index 0 and the high byte at index 1, so the array needs at least two bytes. Both
    ''' status icons are cleared because this value did not come from this control's own read or
    ''' write.
    ''' </summary>
    Public WriteOnly Property UpdateUC() As Byte()
        Set(ByVal value As Byte())
            Dim exponentBin As String
            Dim mantissaBin As String
            Dim tempBin As String
            Dim Temp As Single

            ' The high byte's bits go first, so the string reads from the most significant bit.
            ' For example, bytes 0x19 and 0xF8 give "1111100000011001": exponent bits 11111 and
            ' mantissa 25, the word the write path builds for 12.5 A.
            tempBin = Byte2Bin(value(1)) & Byte2Bin(value(0))

            mantissaBin = tempBin.Substring(5)
            exponentBin = tempBin.Substring(0, 5)
            Temp = Bin2Int(mantissaBin, False) * 2 ^ (Sbin2Sng(exponentBin))

            ' A device value above the range set by CustomizeUC is shown as that Maximum. Nothing
            ' raises a value that falls below the Minimum.
            If Temp > nudIoutOCWarnLimit.Maximum Then
                Temp = CSng(nudIoutOCWarnLimit.Maximum)
            End If
            SetValue(nudIoutOCWarnLimit, Temp)

            PicRead.Image = Nothing
            PicWrite.Image = Nothing
        End Set
    End Property

    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim byteAddress As Byte
        Dim exponentBin As String
        Dim mantissaBin As String
        Dim retArray(1) As Byte
        Dim tempBin As String
        Dim Temp As Single

        ' The seven-bit device address is shifted left one place to form the byte address that
        ' both the read and write calls take. Addresses above 127 overflow CByte.
        byteAddress = CByte(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2)
        PicRead.Image = Nothing
        PicWrite.Image = Nothing

        ' Success is judged by the shared UsbError value, not by the returned array.
        retArray = pmbReadWord(byteAddress, CommandCode)
        If UsbError = 0 Then
            PicRead.Image = My.Resources.Resources.Ok

            tempBin = Byte2Bin(retArray(1)) & Byte2Bin(retArray(0))

            mantissaBin = tempBin.Substring(5)
            exponentBin = tempBin.Substring(0, 5)
            Temp = Bin2Int(mantissaBin, False) * 2 ^ (Sbin2Sng(exponentBin))

            If Temp > nudIoutOCWarnLimit.Maximum Then
                Temp = CSng(nudIoutOCWarnLimit.Maximum)
            End If
            SetValue(nudIoutOCWarnLimit, Temp)
        Else
            ' On failure the spin box keeps its previous value.
            PicRead.Image = My.Resources.Resources.Close
        End If

    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim byteAddress As Byte
        Dim byteHigh As Byte
        Dim byteLow As Byte
        Dim Temp As Single

        Dim status As Integer

        byteAddress = CByte(Device(SelectedDeviceIndex).LoopNumber(SelectedLoopIndex).PMBusAddress * 2)
        PicRead.Image = Nothing
        PicWrite.Image = Nothing

        ' For a step of 2^n, the top five bits of the high byte hold n in two's complement: 11111
        ' = -1 (0.5 A), 11110 = -2, 11011 = -5, 11000 = -8, and 00001 = +1 (2 A). The three low
        ' bits of the high byte take mantissa bits 8 to 10. A family not listed here leaves both
        ' bytes zero, so a zero word is written.
        Select Case Device(SelectedDeviceIndex).Family
            Case "Manhattan", "Baxter", "Salem", "ManhattanSVID", "ManhattanSVIDR1"
                ' Math.Round rounds halves to even. For example, 12.5 A / 0.5 = 25 gives a low
                ' byte of 0x19 and a high byte of 0xF8. The Maximum of 118 keeps the mantissa at
                ' 236 or less.
                Temp = CSng(Math.Round(CDbl(nudIoutOCWarnLimit.Value) / 0.5))
                byteLow = CType(Temp Mod 256, Byte)
                byteHigh = CType(Bin2Byte("11111000") + CByte(Temp \ 256), Byte)
            Case "Rocky", "RockyR2"
                ' Per the help text, loops 0 to 3 are switchers and higher loops are LDOs. Among
                ' the switchers, the 0.25 A step applies only to loop 0 when InternalDriver is
                ' False; the other switcher loops use 0.03125 A.
                If SelectedLoopIndex < 4 Then
                    If (Device(SelectedDeviceIndex).InternalDriver = False) And (SelectedLoopIndex = 0) Then

                        ' At the Maximum, 255.75 / 0.25 = 1023, so the low byte is 0xFF and the
                        ' high byte is 0xF0 + 3 = 0xF3.
                        Temp = CSng(Math.Round(CDbl(nudIoutOCWarnLimit.Value) / 0.25))
                        byteLow = CType(Temp Mod 256, Byte)
                        byteHigh = CType(Bin2Byte("11110000") + CByte(Temp \ 256), Byte)
                    Else
                        ' At the Maximum, 15.969 / 0.03125 = 511.008, which rounds to 511: the low
                        ' byte is 0xFF and the high byte is 0xD8 + 1 = 0xD9.
                        Temp = CSng(Math.Round(CDbl(nudIoutOCWarnLimit.Value) / 0.03125))
                        byteLow = CType(Temp Mod 256, Byte)
                        byteHigh = CType(Bin2Byte("11011000") + CByte(Temp \ 256), Byte)
                    End If
                Else
                    ' For example, 0.5 A / 0.00390625 = 128 gives a low byte of 0x80 and a high
                    ' byte of 0xC0.
                    Temp = CSng(Math.Round(CDbl(nudIoutOCWarnLimit.Value) / 0.00390625))
                    byteLow = CType(Temp Mod 256, Byte)
                    byteHigh = CType(Bin2Byte("11000000") + CByte(Temp \ 256), Byte)
                End If
            Case "Acadia", "AcadiaR1", "AcadiaR2", "AcadieR0", "TerminatorR0", "Evsanor"
                ' This branch divides the Decimal directly and rounds half to even: 3 A gives 2,
                ' and 5 A gives 2 as well. At 1022 A the mantissa is 511, giving a low byte of
                ' 0xFF and a high byte of 0x09.
                Temp = CSng(Math.Round(nudIoutOCWarnLimit.Value / 2))
                byteLow = CType(Temp Mod 256, Byte)
                byteHigh = CType(Bin2Byte("00001000") + CByte(Temp \ 256), Byte)
        End Select
        ' A zero status counts as success. Unlike the read path, this check does not consult
        ' UsbError.
        status = pmbWriteWord(byteAddress, CommandCode, byteLow, byteHigh)
        If status = 0 Then
            picWrite.Image = My.Resources.Resources.Ok
        Else
            picWrite.Image = My.Resources.Resources.Close
        End If

    End Sub
    Private Sub C4AUC_Load(sender As Object, e As EventArgs) Handles Me.Load

    End Sub


    ''' <summary>
    ''' Rebuilds the help text and sets Maximum, Increment and DecimalPlaces for the selected family
    ''' and loop. Each range is chosen so that the rounding in btnWrite_Click yields a mantissa that
    ''' fits eleven bits. It is Overridable, so a control reusing this layout can supply its own
    ''' limits and text.
    ''' </summary>
    Public Overridable Sub CustomizeUC()
        With Me.txtHelp

            ' Cleared first because every branch only appends.
            .Clear()

            Select Case Device(SelectedDeviceIndex).Family
                Case "Rocky", "RockyR2"
                    If SelectedLoopIndex < 4 Then
                        If (Device(SelectedDeviceIndex).InternalDriver = False) And (SelectedLoopIndex = 0) Then

                            ' The same condition as in btnWrite_Click selects the 0.25 A step
                            ' here, and 255.75 is the largest value a ten-bit mantissa reaches at
                            ' that step.
                            nudIoutOCWarnLimit.Maximum = 255.75
                            nudIoutOCWarnLimit.Increment = New Decimal(0.25)
                            nudIoutOCWarnLimit.DecimalPlaces = 2

                            AppendRegularText(Me.txtHelp, "For the switchers the IOUT_OC_WARN_LIMIT command sets the threshold, in amperes, for the output overcurrent warning. " & vbCrLf & vbCrLf)
                            AppendRegularText(Me.txtHelp, "The range is 0 to 255.75A with a resolution of 0.25A. The exponent is -2." & vbCrLf & vbCrLf)
                            AppendRegularText(Me.txtHelp, "Any attempt to set an exponent other than -2 for the internal drivers or -5 for the " &
                            "external drivers, or to set a negative threshold will be rejected and result " &
                            "in an Invalid Data CML fault.")
                        Else

                            nudIoutOCWarnLimit.Maximum = 15.969
                            nudIoutOCWarnLimit.Increment = New Decimal(0.03125)
                            nudIoutOCWarnLimit.DecimalPlaces = 3

                            AppendRegularText(Me.txtHelp, "For the switchers the IOUT_OC_WARN_LIMIT command sets the threshold, in amperes, for the output overcurrent warning. " & vbCrLf & vbCrLf)
                            AppendRegularText(Me.txtHelp, "The range is 0 to 15.96875A with a resolution of 0.031A. The exponent is -5." & vbCrLf & vbCrLf)
                            AppendRegularText(Me.txtHelp, "Any attempt to set an exponent other than -2 for the internal drivers or -5 for the " &
                            "external drivers, or to set a negative threshold will be rejected and result " &
                            "in an Invalid Data CML fault.")

                        End If
                        ' Both switcher cases enable editing and writing.
                        nudIoutOCWarnLimit.ReadOnly = False

                        btnWrite.Visible = True
                    Else
                        AppendRegularText(Me.txtHelp, "For LDO, the IOUT_OC_WARN_LIMIT command sets the threshold, in amperes, for the output overcurrent warning. " & vbCrLf & vbCrLf)

                        AppendRegularText(Me.txtHelp, "The range is 0 to 0.9960375A with a resolution of 0.0039625A. The exponent is -8." & vbCrLf & vbCrLf)
                        nudIoutOCWarnLimit.DecimalPlaces = 4
                        nudIoutOCWarnLimit.Increment = New Decimal(3.90625 * 10 ^ (-3))
                        ' 0.9960375 / 0.00390625 is about 254.99, which rounds to 255. The value
                        ' therefore fits in the low byte alone, and the high byte stays 0xC0.
                        nudIoutOCWarnLimit.Maximum = New Decimal(9.960375 * 10 ^ -1)
                        nudIoutOCWarnLimit.ReadOnly = False

                        btnWrite.Visible = True
                    End If
                Case "Acadia"
                    ' For Acadia, only the write button depends on Board.Customer. The spin box
                    ' stays editable even when writing is hidden.
                    If Board.Customer = "IXVEVO" Then
                        Me.btnWrite.Visible = False
                        AppendRegularText(Me.txtHelp, "This command is read-only under IXVEVO mode." & vbCrLf & vbCrLf)
                    Else
                        Me.btnWrite.Visible = True
                    End If
                    AppendRegularText(Me.txtHelp, "The IOUT_OC_WARN_LIMIT command sets the threshold, in amperes, for" &
                    " the output overcurrent warning. " & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "The range is 0 to 511A with a resolution of 2A. Only an exponent of " &
                    "+1 is accepted." & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "Any attempt to set an exponent other than 1, or to set a negative " &
                    "threshold will be rejected and result in an Invalid Data CML fault as follows:" & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "•" & vbTab & "NACK the unsupported/invalid data bytes received " &
                    "before the next STOP condition, " & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "•" & vbTab & "Flush or ignore the received command code and any" &
                    " received data,  " & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "•" & vbTab & "Set the CML bit in the STATUS_BYTE,  " & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "•" & vbTab & "Set the Invalid Or Unsupported Data Received bit in the STATUS_CML register " &
                    "  " & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "•" & vbTab & "Notify the host by pulling down SALERT " & vbCrLf & vbCrLf)

                    ' On write, the top value of 511 becomes 511 / 2 = 255.5, which rounds half to
                    ' even to 256.
                    nudIoutOCWarnLimit.Maximum = 511
                    nudIoutOCWarnLimit.Increment = New Decimal(2)
                    nudIoutOCWarnLimit.DecimalPlaces = 0
                    nudIoutOCWarnLimit.ReadOnly = False

                Case "AcadiaR1", "AcadiaR2", "TerminatorR0", "Evsanor"

                    AppendRegularText(Me.txtHelp, "The IOUT_OC_WARN_LIMIT command sets the threshold, in amperes, for" &
                     " the output overcurrent warning. " & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "The range is 0 to 511A with a resolution of 2A. Only an exponent of " &
                    "+1 is accepted." & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "Any attempt to set an exponent other than 1, or to set a negative " &
                    "threshold will be rejected and result in an Invalid Data CML fault as follows:" & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "•" & vbTab & "NACK the unsupported/invalid data bytes received " &
                    "before the next STOP condition, " & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "•" & vbTab & "Flush or ignore the received command code and any" &
                    " received data,  " & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "•" & vbTab & "Set the CML bit in the STATUS_BYTE,  " & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "•" & vbTab & "Set the Invalid Or Unsupported Data Received bit in the STATUS_CML register " &
                    "  " & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "•" & vbTab & "Notify the host by pulling down SALERT " & vbCrLf & vbCrLf)

                    nudIoutOCWarnLimit.Maximum = 511
                    nudIoutOCWarnLimit.Increment = New Decimal(2)
                    nudIoutOCWarnLimit.DecimalPlaces = 0
                    nudIoutOCWarnLimit.ReadOnly = False

                    btnWrite.Visible = True
                Case "AcadieR0"
                    AppendRegularText(Me.txtHelp, "The IOUT_OC_WARN_LIMIT command sets the threshold, in amperes, for the output overcurrent warning. " & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "The range is 0 to 1022A with a resolution of 2A. Only an exponent of +1 is accepted." & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "Any attempt to set an exponent other than 1, or to set a negative " &
                    "threshold will be rejected and result in an Invalid Data CML fault as follows:" & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "•" & vbTab & "NACK the unsupported/invalid data bytes received " &
                    "before the next STOP condition, " & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "•" & vbTab & "Flush or ignore the received command code and any" &
                    " received data,  " & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "•" & vbTab & "Set the CML bit in the STATUS_BYTE,  " & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "•" & vbTab & "Set the Invalid Or Unsupported Data Received bit in the STATUS_CML register " &
                    "  " & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "•" & vbTab & "Notify the host by pulling down SALERT " & vbCrLf & vbCrLf)

                    ' 1022 / 2 = 511 is the mantissa written at the top of this range.
                    nudIoutOCWarnLimit.Maximum = 1022
                    nudIoutOCWarnLimit.Increment = New Decimal(2)
                    nudIoutOCWarnLimit.DecimalPlaces = 0
                    nudIoutOCWarnLimit.ReadOnly = False

                    btnWrite.Visible = True
                Case "Manhattan", "ManhattanSVID", "ManhattanSVIDR1"
                    AppendRegularText(Me.txtHelp, "The IOUT_OC_FAULT_LIMIT command sets the value of the output current, in " &
                    "amperes, that causes an overcurrent warning. This command has two data bytes  " &
                    "formatted in the Linear Data format. " &
                    "Manhattan supports a resolution of 0.5A for this command, implying that the data word " &
                    "must have an exponent of -1. " & vbCrLf & vbCrLf)

                    ' 118 / 0.5 = 236 is the largest mantissa, packed with exponent bits 11111.
                    nudIoutOCWarnLimit.Maximum = 118
                    nudIoutOCWarnLimit.Increment = New Decimal(0.5)
                    nudIoutOCWarnLimit.DecimalPlaces = 1
                    nudIoutOCWarnLimit.ReadOnly = False

                    btnWrite.Visible = True
                ' Families not matched above fall here, including Baxter and Salem, which the
                ' write path packs with exponent -1. 511 / 0.5 = 1022 stays within eleven bits.
                Case Else

                    AppendRegularText(Me.txtHelp, "The IOUT_OC_WARN_LIMIT command sets the threshold, in amperes, for" &
                    " the output overcurrent warning. The two data bytes are formatted in the 11 Bit " &
                    "Linear Data format with only an exponent of -1 supported." & vbCrLf & vbCrLf)

                    AppendRegularText(Me.txtHelp, "Any attempt to set the value higher than the LOOP_X_MAX_CURRENT_SUPPORT" &
                    " in I2C will be NACK’d. The range is 0 to 511.5A and the " &
                    "resolution is 0.5A.")

                    nudIoutOCWarnLimit.Maximum = 511
                    nudIoutOCWarnLimit.Increment = New Decimal(0.5)
                    nudIoutOCWarnLimit.DecimalPlaces = 1
                    nudIoutOCWarnLimit.ReadOnly = False

                    btnWrite.Visible = True

            End Select
            ' Set after every branch so the help text cannot be edited in any case.
            txtHelp.ReadOnly = True
        End With

    End Sub

    Private Sub nudIoutOCWarnLimit_LostFocus(sender As Object, e As EventArgs) Handles nudIoutOCWarnLimit.LostFocus
        ' Controls(1) of a NumericUpDown is its text edit part. A box the user has emptied is set
        ' to 0, so a number is shown again.
        If nudIoutOCWarnLimit.Controls(1).Text = "" Then
            SetValue(nudIoutOCWarnLimit, 0)
        End If
    End Sub
End Class
